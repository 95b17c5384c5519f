Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica

''' <summary>
''' Dialogo que permite generar o modificar, byte a byte, una clave o un vector de inicialización (IV)
''' </summary>
Friend Class GenerarClavesDialog

    Friend Sub ZMoverDatosToDialog(algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, claveExistenteHexadecimal As String, trabajoRealizar As ETrabajoRealizar)
        Me.UC32Bytes1.ZMoverDatosToDialog(algoritmoDeCifrado, claveExistenteHexadecimal, trabajoRealizar)
    End Sub

    Friend Function ZGetResultadoHexadecimal() As String
        Return Me.UC32Bytes1.ZGetResultadoHexadecimal()
    End Function

    Private Sub ButtonAceptar_Click(sender As Object, e As EventArgs) Handles ButtonAceptar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancelar_Click(sender As Object, e As EventArgs) Handles ButtonCancelar.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
