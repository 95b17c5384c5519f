' Puts the given text into the panel's verbose text box, replacing what was there.
Option Strict On
Option Explicit On

Public Class UCPanelInicial
    Public Sub ZEscribeEnVerbose(ByVal texto As String)
        TextBoxVerbose.Text = texto
    End Sub
End Class
