Namespace SyriRa
Module stringModule

    Public applicationName As String = "SyriRa"
    ''' <summary>
    ''' This is drawn at the bottom-left of every printed page footer.
    ''' </summary>
    Public COPYRIGHT As String = "© 2013 Northwind"

End Module
End Namespace
