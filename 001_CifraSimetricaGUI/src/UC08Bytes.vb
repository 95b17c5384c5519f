' Groups eight single-byte child controls into one 64-bit value and keeps a result text box in
' step with them. Bytes are filled from a hexadecimal string, from typed characters, or cleared to
' zero, and the result text is then rebuilt by ControlBytesToCadenaHexadecimal. The bulk setters
' share a flag that makes the per-byte Changed handler return early while they write. Each of them
' then raises this control's Changed event once at the end.
Imports System.Text

Public Class UC08Bytes

	Public Event Changed As EventHandler(Of EventArgs)
	''' <summary>
	''' Indexes 0 to 7 hold the child controls in byte order; the constructor must load them before
	''' any other method runs.
	''' </summary>
	Private matrizControles(7) As UCUnByte
	''' <summary>
	''' True only while a bulk setter is writing bytes.
	''' </summary>
	Private _textBoxEntrarCaracteresPausarEventoChanged As Boolean

	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
		Me.CargamatrizControles()

	End Sub

	Private Sub CargamatrizControles()
		Me.matrizControles(0) = UcUnByte01
		Me.matrizControles(1) = UcUnByte02
		Me.matrizControles(2) = UcUnByte03
		Me.matrizControles(3) = UcUnByte04
		Me.matrizControles(4) = UcUnByte05
		Me.matrizControles(5) = UcUnByte06
		Me.matrizControles(6) = UcUnByte07
		Me.matrizControles(7) = UcUnByte08
	End Sub

	Public Sub CadenaHexadecimalToControlBytes(ByVal cadenaHexadecimal As String)

		If (cadenaHexadecimal.Length <> 0) Then

			' Whitespace is dropped first, so "41 42" counts as four digits.
			Dim stringBuilderCadenaHexadecimal As New StringBuilder(cadenaHexadecimal.Length)
			For Each letra As Char In cadenaHexadecimal
				If Not Char.IsWhiteSpace(letra) Then
					stringBuilderCadenaHexadecimal.Append(letra)
				End If
			Next

			' The parity test counts the digits without whitespace; an odd count leaves every byte
			' unchanged.
			If (stringBuilderCadenaHexadecimal.Length Mod 2 = 0) Then

				Dim cadenaRelleno As String
				' Appending a fixed sixteen-digit filler and keeping the first sixteen characters
				' pads short input. For example, "4142" fills bytes 0 and 1, and bytes 2 to 7 come
				' from the filler's first twelve digits. Input longer than sixteen digits is cut
				' to its first sixteen.
				cadenaRelleno = stringBuilderCadenaHexadecimal.ToString() + "262F3D29287C4023"
				cadenaRelleno = cadenaRelleno.Substring(0, 16)

				Dim indiceDesde As Integer = 0
				Dim indiceNumeroCaracteres As Integer = 2
				Dim cadenaHexadecimalDividida As String
				For indice As Integer = Me.matrizControles.GetLowerBound(0) To Me.matrizControles.GetUpperBound(0)

					cadenaHexadecimalDividida = cadenaRelleno.Substring(indiceDesde, indiceNumeroCaracteres)
					Me.matrizControles(indice).ValueComoHexadecimal = cadenaHexadecimalDividida

					indiceDesde += indiceNumeroCaracteres

				Next

			End If

		End If

	End Sub

	''' <summary>
	''' Concatenates each byte's hexadecimal text in index order, so byte 0 is leftmost; the text
	''' box is both the display and the return value.
	''' </summary>
	Public Function ControlBytesToCadenaHexadecimal() As String
		Me.TextBoxResultado.Clear()
		For indice As Integer = Me.matrizControles.GetLowerBound(0) To Me.matrizControles.GetUpperBound(0)
			Me.TextBoxResultado.AppendText(Me.matrizControles(indice).ValueComoHexadecimal)
		Next
		Return Me.TextBoxResultado.Text
	End Function

	Private Sub UcUnByte01_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcUnByte01.Changed, UcUnByte02.Changed, UcUnByte03.Changed, UcUnByte04.Changed, UcUnByte05.Changed, UcUnByte06.Changed, UcUnByte07.Changed, UcUnByte08.Changed
		' A bulk setter refreshes the text and raises Changed itself once it has finished.
		If _textBoxEntrarCaracteresPausarEventoChanged Then Exit Sub
		Me.ControlBytesToCadenaHexadecimal()
		RaiseEvent Changed(Me, New EventArgs)
	End Sub

	Private Sub TextBoxEntrarCaracteres_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxEntrarCaracteres.TextChanged
		' Every edit re-applies the whole text box contents from byte 0.
		Me.SetCaracteresNormales(TextBoxEntrarCaracteres.Text)
	End Sub

	Public Sub SetCaracteresNormales(ByVal cadenaCaracteres As String)
		' Null, empty or whitespace-only input leaves the bytes unchanged and raises no event.
		If Not String.IsNullOrWhiteSpace(cadenaCaracteres) Then

			_textBoxEntrarCaracteresPausarEventoChanged = True

			Dim indice As Integer = 0
			' Zeroing first means short input leaves the remaining bytes at zero; "AB" sets bytes
			' 0 and 1 and zeroes bytes 2 to 7.
			For indice = 0 To 7
				Me.matrizControles(indice).Value = 0
			Next

			indice = 0
			Dim letraActual As Char
			For Each letraActual In cadenaCaracteres
				' There are eight bytes, so characters past the eighth are ignored.
				If indice > Me.matrizControles.GetUpperBound(0) Then Exit For
				Me.matrizControles(indice).ValueComoCaracter = letraActual
				indice = indice + 1
			Next

			Me.ControlBytesToCadenaHexadecimal()

			_textBoxEntrarCaracteresPausarEventoChanged = False
			RaiseEvent Changed(Me, New EventArgs)
		End If
	End Sub

	Public Sub SetCaracteresHexadecimales(ByVal cadenaHexadecimal As String)
		Dim indice As Integer = 0
		Dim indiceLetras As Integer = 0
		Dim letraHexadecimalActual1 As Char
		Dim letraHexadecimalActual2 As Char

		If Not String.IsNullOrWhiteSpace(cadenaHexadecimal) Then

			_textBoxEntrarCaracteresPausarEventoChanged = True

			For indice = 0 To 7
				Me.matrizControles(indice).Value = 0
			Next

			indice = 0
			' Reads two characters per byte at even offsets, e.g. "4142" fills byte 0 with "41"
			' and byte 1 with "42". Only whole pairs within the first sixteen characters are read.
			For indiceLetras = 0 To Math.Min(cadenaHexadecimal.Length, 16) - 2 Step 2
				letraHexadecimalActual1 = CChar(cadenaHexadecimal.Substring(indiceLetras, 1))
				letraHexadecimalActual2 = CChar(cadenaHexadecimal.Substring(indiceLetras + 1, 1))
				Me.matrizControles(indice).ValueComoHexadecimal = CStr(letraHexadecimalActual1) + CStr(letraHexadecimalActual2)
				indice = indice + 1
			Next

			Me.ControlBytesToCadenaHexadecimal()

			_textBoxEntrarCaracteresPausarEventoChanged = False
			RaiseEvent Changed(Me, New EventArgs)
		End If
	End Sub

	''' <summary>
	''' Raises Changed even when every byte was already zero.
	''' </summary>
	Public Sub Clear()
		Dim indice As Integer = 0

		_textBoxEntrarCaracteresPausarEventoChanged = True

		For indice = 0 To 7
			Me.matrizControles(indice).Value = 0
		Next

		Me.ControlBytesToCadenaHexadecimal()

		_textBoxEntrarCaracteresPausarEventoChanged = False
		RaiseEvent Changed(Me, New EventArgs)
	End Sub

End Class
