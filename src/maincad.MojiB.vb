' Replaces the shared Module1.abdTaPw string in place with its Base64-decoded UTF-8 text.
Partial Public Class maincad
    Inherits Form

    Private Sub MojiB()

        Dim ab As String
        Dim byteData() As Byte
        ab = Module1.abdTaPw
        ' Invalid Base64 throws FormatException, and each further call decodes the value again.
        byteData = System.Convert.FromBase64String(ab)
        Module1.abdTaPw = System.Text.Encoding.UTF8.GetString(byteData)

    End Sub

End Class
