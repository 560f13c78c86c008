' A TabControl subclass that adds no members and behaves exactly as its base.
Namespace SyriRa
Public Class miTabControl
   Inherits TabControl

End Class
End Namespace
