''' <summary>
''' Declares a public class that has no members or behaviour of its own.
''' </summary>
Public Class frmConnecting

End Class
