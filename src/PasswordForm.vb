''' <summary>
''' Asks for a password. The OK and Cancel buttons set DialogResult; the caller reads Password.Text.
''' </summary>
Public Class PasswordForm

End Class
