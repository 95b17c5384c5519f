' Builds a symmetric key or IV as hexadecimal text from up to four 8-byte entry blocks, each
' holding 16 hex characters. ZMoverDatosToDialog must run first. It stores the algorithm and mode,
' sizes the control by enabling as many blocks as the maximum legal key or block size needs, and
' can load an existing hex value into them. A Changed event from any block, or a call to
' ZGetResultadoHexadecimal, rebuilds the result box by joining the enabled blocks in order. The
' random-generation button makes a fresh key or IV and feeds it back through ZMoverDatosToDialog.
Imports System.ComponentModel
Imports CifraSimetricaBiblioteca.Util.Byte
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica

Friend Class UC32Bytes

    Public Event Changed As EventHandler(Of EventArgs)

    Private Sub UC08Bytes1_Changed(sender As Object, e As EventArgs) Handles UC08Bytes1.Changed, UC08Bytes2.Changed, UC08Bytes3.Changed, UC08Bytes4.Changed
        AccionColumnaBytesChanged()
    End Sub

    ''' <summary>
    ''' Rebuilds the result from scratch each time. Because of the nesting, a block is appended only
    ''' when every earlier block is enabled, which matches the leading-blocks pattern
    ''' ZMoverDatosToDialog sets. With two blocks enabled, the result is 32 hex characters.
    ''' </summary>
    Private Sub AccionColumnaBytesChanged()
        TextBoxResultado.Clear()
        TextBoxResultado.AppendText(UC08Bytes1.TextBoxResultado.Text)

        If (UC08Bytes2.Enabled) Then
            TextBoxResultado.AppendText(UC08Bytes2.TextBoxResultado.Text)

            If (UC08Bytes3.Enabled) Then
                TextBoxResultado.AppendText(UC08Bytes3.TextBoxResultado.Text)

                If (UC08Bytes4.Enabled) Then
                    TextBoxResultado.AppendText(UC08Bytes4.TextBoxResultado.Text)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds before returning, so the value matches the current block text even if no Changed
    ''' event has fired since the last load.
    ''' </summary>
    Friend Function ZGetResultadoHexadecimal() As String

        AccionColumnaBytesChanged()

        Return TextBoxResultado.Text
    End Function

    ''' <summary>
    ''' Función principal del componente, cambia el tamaño del mismo.
    ''' </summary>
    ''' <param name="algoritmoDeCifrado"></param>
    ''' <param name="claveExistenteHexadecimal"></param>
    ''' <remarks></remarks>
    Friend Sub ZMoverDatosToDialog(algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, claveExistenteHexadecimal As String, trabajoRealizar As ETrabajoRealizar)

        Dim maxTamañoDeClaveBites As Integer = 0
        Dim maxTamañoDeOctetos As Integer = 0

        ' The check runs before any state is stored, so a rejected call keeps the previous settings.
        If (algoritmoDeCifrado = AlgoritmosCifradoSimetricoE.None) Then
            Dim msg As String = "Debe existir un algoritmo de cifrado.: Recibido un valor 'None' "
            TextBoxResultado.Text = msg
            Throw New ArgumentException(msg, "AlgoritmoDeCifrado")
        End If

        ' These fields are written before sizing. If an unsupported mode or size throws further
        ' down, the fields are still updated, and every block is left cleared and disabled.
        Me._algoritmoDeCifrado = algoritmoDeCifrado

        Me._claveExistenteHexadecimal = claveExistenteHexadecimal
        Me._trabajoRealizar = trabajoRealizar

        UC08Bytes1.Clear()
        UC08Bytes2.Clear()
        UC08Bytes3.Clear()
        UC08Bytes4.Clear()

        ' All blocks start disabled. The size switch below turns on only the leading ones that are
        ' needed.
        UC08Bytes1.Enabled = False
        UC08Bytes2.Enabled = False
        UC08Bytes3.Enabled = False
        UC08Bytes4.Enabled = False

        TextBoxResultado.Clear()

        ' Only the algorithm name and the legal maximum sizes are read, and the object is disposed
        ' when the block ends.
        Using datosTanmaño As InfoClavesTamaños = New InfoClavesTamaños(algoritmoDeCifrado)
            With datosTanmaño
                Me.TextBoxAlgoritmo.Text = .AlgoritmoDeCifrado.ToString()

                Select Case (trabajoRealizar)
                    Case ETrabajoRealizar.GenerarClave
                        maxTamañoDeClaveBites = .LegalMaxKeySize
                        Me.TextBoxTipoClaveIV.Text = "Generar/Modificar una clave"
                    Case ETrabajoRealizar.GenerarIV
                        maxTamañoDeClaveBites = .LegalMaxBlockSize
                        Me.TextBoxTipoClaveIV.Text = "Generar/Modificar el Vector de Inicializacion IV "
                    Case Else
                        Throw New InvalidEnumArgumentException("¡¡¡ OJITO !!!" &
                                                 "Este error (normalmente) se produce porque se a modificado la enumeración y no se ha " &
                                                 " modificado los valores en la función que la utiliza",
                                                 trabajoRealizar, GetType(ETrabajoRealizar))
                End Select

                ' Converts bits to octets, so 256 bits gives 32 and 128 gives 16. VB's / operator
                ' yields a Double, which is converted back to Integer in this assignment.
                maxTamañoDeOctetos = maxTamañoDeClaveBites / 8
                Me.TextBoxBites.Text = $"{maxTamañoDeClaveBites} bites  ({maxTamañoDeOctetos} octetos)"
            End With
        End Using

        ' Each block holds 8 octets, so the number of enabled blocks is octets divided by 8. For
        ' example, 24 octets enables the first three blocks, and any size other than 8, 16, 24 or
        ' 32 throws.
        Select Case maxTamañoDeOctetos
            Case 8
                UC08Bytes1.Enabled = True
                UC08Bytes2.Enabled = False
                UC08Bytes3.Enabled = False
                UC08Bytes4.Enabled = False
            Case 16
                UC08Bytes1.Enabled = True
                UC08Bytes2.Enabled = True
                UC08Bytes3.Enabled = False
                UC08Bytes4.Enabled = False
            Case 24
                UC08Bytes1.Enabled = True
                UC08Bytes2.Enabled = True
                UC08Bytes3.Enabled = True
                UC08Bytes4.Enabled = False
            Case 32
                UC08Bytes1.Enabled = True
                UC08Bytes2.Enabled = True
                UC08Bytes3.Enabled = True
                UC08Bytes4.Enabled = True
            Case Else
                Throw New ApplicationException("Este error no debe ocurrir nunca")
        End Select

        ' A null or whitespace value leaves all blocks empty. Otherwise the value must hold at
        ' least two hex characters per octet, such as 64 for 32 octets, or Substring throws.
        ' Characters beyond that length are ignored.
        If (Not String.IsNullOrWhiteSpace(claveExistenteHexadecimal)) Then
            ' Each block takes the next 16-character slice, so block n starts at offset 16 × (n −
            ' 1): 0, 16, 32, 48.
            Select Case maxTamañoDeOctetos
                Case 8
                    UC08Bytes1.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(0, 16))
                    AccionColumnaBytesChanged()
                Case 16
                    UC08Bytes1.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(0, 16))
                    UC08Bytes2.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(16, 16))
                    AccionColumnaBytesChanged()
                Case 24
                    UC08Bytes1.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(0, 16))
                    UC08Bytes2.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(16, 16))
                    UC08Bytes3.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(32, 16))
                    AccionColumnaBytesChanged()
                Case 32
                    UC08Bytes1.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(0, 16))
                    UC08Bytes2.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(16, 16))
                    UC08Bytes3.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(32, 16))
                    UC08Bytes4.SetCaracteresHexadecimales(claveExistenteHexadecimal.Substring(48, 16))
                    AccionColumnaBytesChanged()
                Case Else
                    Throw New ApplicationException("Este error no debe ocurrir nunca")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Kept from the last ZMoverDatosToDialog call so the random-generation action can rebuild the
    ''' control with the same algorithm and mode.
    ''' </summary>
    Private _algoritmoDeCifrado As AlgoritmosCifradoSimetricoE

    Private _claveExistenteHexadecimal As String

    Private _trabajoRealizar As ETrabajoRealizar

    Private Sub ButtonGenerarClaveIVAleatorio_Click(sender As Object, e As EventArgs) Handles ButtonGenerarClaveIVAleatorio.Click
        AccionGenerarClaveAleatotria()
    End Sub

    Private Sub AccionGenerarClaveAleatotria()
        ' Clicking before ZMoverDatosToDialog has run leaves this field at None and lands here.
        If (_algoritmoDeCifrado = AlgoritmosCifradoSimetricoE.None) Then
            Dim msg As String = "Debe existir un algoritmo de cifrado.: Recibido un valor 'None' "
            TextBoxResultado.Text = msg
            Throw New ArgumentException(msg, "AlgoritmoDeCifrado")
        End If

        ' The generated bytes are turned into hex and passed back through ZMoverDatosToDialog. A
        ' random value is therefore cleared, sized and sliced into blocks exactly like a
        ' caller-supplied one, and it replaces whatever was typed.
        Select Case (Me._trabajoRealizar)
            Case ETrabajoRealizar.GenerarClave
                Dim claveAleatoria As String = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(CifraSimetricaClave.GenerateKey(_algoritmoDeCifrado))
                ZMoverDatosToDialog(_algoritmoDeCifrado, claveAleatoria, Me._trabajoRealizar)

            Case ETrabajoRealizar.GenerarIV
                Dim claveAleatoria As String = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(CifraSimetricaClave.GenerateIV(_algoritmoDeCifrado))
                ZMoverDatosToDialog(_algoritmoDeCifrado, claveAleatoria, Me._trabajoRealizar)
            ' This is the same mode check ZMoverDatosToDialog makes. It can be reached when an
            ' earlier load stored an unsupported mode before throwing.
            Case Else
                Throw New InvalidEnumArgumentException("¡¡¡ OJITO !!!" &
                                             "Este error (normalmente) se produce porque se a modificado la enumeración y no se ha " &
                                             " modificado los valores en la función que la utiliza",
                                             _trabajoRealizar, GetType(ETrabajoRealizar))

        End Select
    End Sub
End Class
