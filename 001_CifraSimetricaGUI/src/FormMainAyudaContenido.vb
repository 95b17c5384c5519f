' Help-content window that titles itself "Ayuda - " plus the text from TextoParaBarraTitulo on
' load, and closes reporting OK from its close button.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Friend Class FormMainAyudaContenido

    Private Sub FormMainAyudaContenido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim descripcion As String = Util.Formularios.TextosFormularios.TextoParaBarraTitulo()
        Me.Text = "Ayuda - " & descripcion
    End Sub

    Private Sub ButtonCerrar_Click(sender As Object, e As EventArgs) Handles ButtonCerrar.Click
        ' DialogResult is set before Close so a caller using ShowDialog receives OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
