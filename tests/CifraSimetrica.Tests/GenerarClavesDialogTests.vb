Imports CifraSimetricaBiblioteca.Util.Byte
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaGUI
Imports Xunit

Public Class GenerarClavesDialogTests

    <Fact>
    Public Sub LaEdicionDelOctavoByteLlegaAlResultado()
        ' Bytes are laid out in columns of eight, so the eighth byte of the second column is the
        ' sixteenth byte overall. In the result, 0x0F at that position becomes AB and every other
        ' byte stays the same.
        Using dialogo As New GenerarClavesDialog()
            dialogo.ZMoverDatosToDialog(AlgoritmosCifradoSimetricoE.Aes, "000102030405060708090A0B0C0D0E0F101112131415161718191A1B1C1D1E1F", ETrabajoRealizar.GenerarClave)
            Dim segundaColumna = ProgramaTests.Buscar(dialogo, "UC08Bytes2")
            CType(ProgramaTests.Buscar(segundaColumna, "UcUnByte08"), UCUnByte).Value = &HAB

            Assert.Equal("000102030405060708090A0B0C0D0EAB101112131415161718191A1B1C1D1E1F", dialogo.ZGetResultadoHexadecimal())
        End Using
    End Sub

    <Fact>
    Public Sub UnIVAleatorioDeRijndaelCabeEnElDialogo()
        ' A random Rijndael IV of whatever length GenerateIV produces must pass through the dialog
        ' unchanged.
        Dim iv As String = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(CifraSimetricaClave.GenerateIV(AlgoritmosCifradoSimetricoE.Rijndael))
        Using dialogo As New GenerarClavesDialog()
            dialogo.ZMoverDatosToDialog(AlgoritmosCifradoSimetricoE.Rijndael, iv, ETrabajoRealizar.GenerarIV)

            Assert.Equal(iv, dialogo.ZGetResultadoHexadecimal())
        End Using
    End Sub

    <Fact>
    Public Sub UnCaracterQueNoCabeEnUnByteNoDetieneLaColumna()
        Using dialogo As New GenerarClavesDialog()
            dialogo.ZMoverDatosToDialog(AlgoritmosCifradoSimetricoE.Aes, "000102030405060708090A0B0C0D0E0F101112131415161718191A1B1C1D1E1F", ETrabajoRealizar.GenerarClave)
            Dim octavo = CType(ProgramaTests.Buscar(ProgramaTests.Buscar(dialogo, "UC08Bytes2"), "UcUnByte08"), UCUnByte)
            Dim caracter = ProgramaTests.Buscar(octavo, "TextBoxUnCaracter")
            ' "€" does not fit in one byte. The byte then holds &HF, the value loaded there,
            ' instead of failing, and typing "A" afterwards still sets it to 0x41.
            caracter.Text = "€"
            Assert.Equal(&HF, octavo.Value)
            caracter.Text = "A"

            Assert.Equal("000102030405060708090A0B0C0D0E41101112131415161718191A1B1C1D1E1F", dialogo.ZGetResultadoHexadecimal())
        End Using
    End Sub

    <Fact>
    Public Sub SinClavePreviaUnByteEditadoDaLaClaveEntera()
        Using dialogo As New GenerarClavesDialog()
            ' With no previous key, editing only byte 1 still returns a full 32-byte key: AB
            ' followed by 31 zero bytes, which is 62 hex zeros.
            dialogo.ZMoverDatosToDialog(AlgoritmosCifradoSimetricoE.Aes, String.Empty, ETrabajoRealizar.GenerarClave)
            CType(ProgramaTests.Buscar(ProgramaTests.Buscar(dialogo, "UC08Bytes1"), "UcUnByte01"), UCUnByte).Value = &HAB

            Assert.Equal("AB" & New String("0"c, 62), dialogo.ZGetResultadoHexadecimal())
        End Using
    End Sub

    <Fact>
    Public Sub UnaColumnaTomaSoloOchoBytes()
        Using columna As New UC08Bytes()
            ' A column keeps only eight bytes. Ten letters give the ASCII codes 41 to 48, and nine
            ' hex bytes lose the ninth (FF).
            columna.SetCaracteresNormales("ABCDEFGHIJ")
            Assert.Equal("4142434445464748", columna.ControlBytesToCadenaHexadecimal())
            columna.SetCaracteresHexadecimales("0102030405060708FF")
            Assert.Equal("0102030405060708", columna.ControlBytesToCadenaHexadecimal())
        End Using
    End Sub

End Class
