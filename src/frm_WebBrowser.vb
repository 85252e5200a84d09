''' <summary>
''' Declares an empty form class with no members, handlers or state.
''' </summary>
Public Class frm_WebBrowser

End Class
