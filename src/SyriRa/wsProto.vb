' Declares socket connection states and the transport protocol choices as enumerations.
Namespace SyriRa
Public Enum WinsockStates
    Closed
    Listening
    ResolvingHost
    HostResolved
    Connecting
    Connected
    Closing
End Enum

Public Enum WinsockProtocol
    Tcp
    Udp
End Enum
End Namespace
