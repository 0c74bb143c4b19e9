''' <summary>
''' Encrypts the text typed in txtPasswordDec with a SpiralLibrary.CryptoEngine when the button is
''' clicked and shows the result in txtPasswordEnc, showing any exception's message in a message
''' box.
''' </summary>
Public Class PasswordEncoder
    Dim objEncrypt As New SpiralLibrary.CryptoEngine
    Private Sub btnEncrypt_Click(sender As Object, e As EventArgs) Handles btnEncrypt.Click
        Try
            Dim strText As String = ""
            strText = txtPasswordDec.Text.ToString()
            Dim strProcessedString As Object = objEncrypt.Encrypt(strText)
            txtPasswordEnc.Text = strProcessedString
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
End Class
