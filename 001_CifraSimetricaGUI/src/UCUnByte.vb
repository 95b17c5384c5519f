' A user control that edits one byte through two linked inputs: a numeric selector and a
' one-character text box. Editing either input rewrites the other and then raises Changed. A
' shared flag stops the write made by one handler from re-entering the other handler. The
' properties read or set the selector's value as an Integer, a Byte, a hex string of at least two
' digits, or as the first character of the text box.
Imports CifraSimetricaBiblioteca.Util.Numeros
Public Class UCUnByte

#Region "Variables"
    ''' <summary>
    ''' True while one handler is writing to the other control, so the event that write causes is
    ''' ignored and Changed fires only once per edit.
    ''' </summary>
    Private _suprimirEventosChanged As Boolean

#End Region

#Region "Eventos"

    'Evento cuando se cambio el valor
    Public Event Changed As EventHandler(Of EventArgs)

#End Region

#Region "Eventos de Controles"

    'CambioNumeroSelector
    Private Sub NumericUpDownHexadecimal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NumericUpDownHexadecimal.ValueChanged

        If Not _suprimirEventosChanged Then

            _suprimirEventosChanged = True

            ' Zero is shown as an empty box instead of a null character, and 65 shows as "A".
            If NumericUpDownHexadecimal.Value = 0 Then
                TextBoxUnCaracter.Text = String.Empty
            Else
                TextBoxUnCaracter.Text = Convert.ToChar(Convert.ToByte(NumericUpDownHexadecimal.Value))
            End If

            RaiseEvent Changed(Me, New EventArgs)

            _suprimirEventosChanged = False

        End If

    End Sub

    'CambioTextBox
    Private Sub TextBoxUnCaracter_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxUnCaracter.TextChanged

        If Not _suprimirEventosChanged Then

            _suprimirEventosChanged = True

            Dim Caracter As Char

            ' An empty box sets the byte to 0, the reverse of the zero-to-empty rule in the
            ' selector handler.
            If String.IsNullOrEmpty(TextBoxUnCaracter.Text) Then
                NumericUpDownHexadecimal.Value = 0
            Else
                ' Only the first character counts. A character code above 255 does not fit in a
                ' byte, so the byte keeps its value and the box shows that value again.
                Caracter = Convert.ToChar(TextBoxUnCaracter.Text.Substring(0, 1))
                If AscW(Caracter) > 255 Then
                    TextBoxUnCaracter.Text = If(NumericUpDownHexadecimal.Value = 0, String.Empty, Convert.ToChar(Convert.ToByte(NumericUpDownHexadecimal.Value)))
                Else
                    ' Convert.ToByte on a Char takes its code, so "A" sets the selector to 65.
                    NumericUpDownHexadecimal.Value = Convert.ToDecimal(Convert.ToByte(Caracter))
                End If
            End If

            Me.NumericUpDownHexadecimal.Value = Me.NumericUpDownHexadecimal.Value

            RaiseEvent Changed(Me, New EventArgs)

            _suprimirEventosChanged = False

        End If

    End Sub

#End Region

#Region "Propiedades"

    'Valor en Integer
    Public Property Value As Integer
        Get
            Return Convert.ToInt32(NumericUpDownHexadecimal.Value)
        End Get
        Set(value As Integer)
            ' Setting the selector raises its ValueChanged, whose handler fills the text box and
            ' raises Changed; the other setters take the same path.
            Me.NumericUpDownHexadecimal.Value = New Decimal(value)
        End Set
    End Property

    'Valor en Byte
    <ComponentModel.Browsable(False)> Public Property ValueComoByte As Byte
        Get
            Return Convert.ToByte(NumericUpDownHexadecimal.Value)
        End Get
        Set(value As Byte)
            Me.NumericUpDownHexadecimal.Value = New Decimal(CInt(value))
        End Set
    End Property

    'Valor en Hexadecimal en String
    <ComponentModel.Browsable(False)> Public Property ValueComoHexadecimal As String
        Get
            Dim StrHexadecimal As String = ConversionesEntreBasesNumericas.DecimalToHexadecimal(Convert.ToString(NumericUpDownHexadecimal.Value))

            ' Zeros are added on the left until the text has two characters, so a one-digit result
            ' "A" becomes "0A".
            Do While StrHexadecimal.Length < 2
                StrHexadecimal = "0" & StrHexadecimal
            Loop

            Return StrHexadecimal
        End Get
        Set(value As String)
            NumericUpDownHexadecimal.Value = Convert.ToDecimal(ConversionesEntreBasesNumericas.HexadecimalToDecimal(value))
        End Set
    End Property

    'Valor en Caracter en String
    <ComponentModel.Browsable(False)> Public Property ValueComoCaracter As String
        Get
            If String.IsNullOrEmpty(TextBoxUnCaracter.Text) Then
                Return String.Empty
            Else
                ' Only the first character of the box is returned.
                Return Convert.ToChar(TextBoxUnCaracter.Text.Substring(0, 1))
            End If
        End Get
        Set(value As String)
            ' Skipped in design mode. Otherwise the TextChanged handler picks up the new character
            ' and updates the selector.
            If Not Me.DesignMode Then

                If String.IsNullOrEmpty(value) Then
                    TextBoxUnCaracter.Text = String.Empty
                Else
                    TextBoxUnCaracter.Text = Convert.ToChar(value.Substring(0, 1))
                End If

            End If
        End Set
    End Property

#End Region

End Class
