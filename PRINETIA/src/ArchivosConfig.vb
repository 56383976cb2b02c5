''' <summary>
''' Lets the user encrypt or decrypt the text in the codigo box in place through inicial.FG, and
''' calls inicial.desbloquear when the window closes.
''' </summary>
Public Class ArchivosConfig
    Private Sub ArchivosConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub ArchivosConfig_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        inicial.desbloquear()
    End Sub
    Private Sub Encriptar_Click(sender As Object, e As EventArgs) Handles Encriptar.Click
        Try
            codigo.Text = inicial.FG.Encriptar(codigo.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Desencriptar_Click(sender As Object, e As EventArgs) Handles Desencriptar.Click
        Try
            codigo.Text = inicial.FG.Desencriptar(codigo.Text)

        Catch ex As Exception
            ' Any exception from Desencriptar is taken to mean the text is already plain, and the
            ' box keeps its old text.
            MsgBox("Ya esta desencriptado")
        End Try
    End Sub

End Class
