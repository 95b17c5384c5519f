Imports System.IO
Imports CifraSimetricaBiblioteca
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaBiblioteca.Util.Criptografia.Hash
Imports CifraSimetricaBiblioteca.Util.IO
Imports CifraSimetricaBiblioteca.Util.Log
Imports CifraSimetricaBiblioteca.Util.Numeros
Imports Xunit

Public Class BibliotecaTests

    ''' <summary>
    ''' Contains non-ASCII letters so that each round trip also checks that the text encoding
    ''' survives encryption and decryption.
    ''' </summary>
    Private Const TEXTO As String = "Texto en claro: ñandú, 1234567890"

    ''' <summary>
    ''' Each row pairs an algorithm with a key and IV of sizes that algorithm accepts. The last row
    ''' shows that spaces between hex pairs are accepted, and that AES works with a 32-byte key and
    ''' a 16-byte IV.
    ''' </summary>
    <Theory>
    <InlineData(AlgoritmosCifradoSimetricoE.Aes, "000102030405060708090A0B0C0D0E0F", "F0057FCE9261CA90B4DF3E77C3032CB5")>
    <InlineData(AlgoritmosCifradoSimetricoE.DES, "1955565758595759", "2C55565758595759")>
    <InlineData(AlgoritmosCifradoSimetricoE.TripleDES, "19555657585957592E2F303132333435", "2C55565758595759")>
    <InlineData(AlgoritmosCifradoSimetricoE.RC2, "19555657585957592E2F303132333435", "2C55565758595759")>
    <InlineData(AlgoritmosCifradoSimetricoE.Rijndael, "000102030405060708090A0B0C0D0E0F101112131415161718191A1B1C1D1E1F", "F0E7DC68ECD34CF38EEB9778C1E3E5CD29AC8469F6054C8AF6E2335DE3900A21")>
    <InlineData(AlgoritmosCifradoSimetricoE.Aes, "00 01 02 03 04 05 06 07 08 09 0A 0B 0C 0D 0E 0F 10 11 12 13 14 15 16 17 18 19 1A 1B 1C 1D 1E 1F", "F0 E0 D0 C0 B0 A0 90 80 70 60 50 40 30 20 10 00")>
    Public Sub CifraYDescifraUnTextoConClavesHexadecimales(algoritmo As AlgoritmosCifradoSimetricoE, key As String, iv As String)
        ' Built from hexadecimal key and IV. The cipher text must differ from the plain text and
        ' decrypt back to it exactly.
        Using facade As New FacadeDll(algoritmo, key, iv)
            Dim cifrado = facade.CifraTexto(TEXTO)
            Assert.NotEqual(TEXTO, cifrado)
            Assert.Equal(TEXTO, facade.DescifraTexto(cifrado))
        End Using
    End Sub

    <Fact>
    Public Sub CifraYDescifraUnFicheroInformandoDelPorcentaje()
        ' A randomly named folder under the temp path keeps runs apart, and the Finally block
        ' deletes it together with its files.
        Dim carpeta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Try
            Dim claro As New FileInfo(Path.Combine(carpeta.FullName, "claro.bin"))
            Dim cifrado As New FileInfo(Path.Combine(carpeta.FullName, "cifrado.bin"))
            Dim descifrado As New FileInfo(Path.Combine(carpeta.FullName, "descifrado.bin"))
            ' VB array bounds give the upper index, so this allocates 20001 bytes. The fixed seed
            ' 7 makes the content the same on every run.
            Dim datos(20000) As Byte
            Dim azar As New Random(7)
            azar.NextBytes(datos)
            File.WriteAllBytes(claro.FullName, datos)

            Dim porcentajes As New List(Of Integer)
            Using facade As New FacadeDll(AlgoritmosCifradoSimetricoE.Aes, "000102030405060708090A0B0C0D0E0F", "F0057FCE9261CA90B4DF3E77C3032CB5")
                ' Records every progress report from both operations. The asserts need more than
                ' two reports in total, with 100 as the last one.
                AddHandler facade.PorcentajeRealizado, Sub(s, e) porcentajes.Add(e.ProcentajeRealizado)
                facade.CifraFichero(claro, cifrado)
                facade.DescifraFichero(cifrado, descifrado)
            End Using

            Assert.Equal(100, porcentajes.Last())
            Assert.True(porcentajes.Count > 2)
            ' The encrypted file must differ from the original, and the decrypted file must match
            ' it.
            Assert.False(New FileCompare().Equals(claro, cifrado))
            Assert.True(New FileCompare().Equals(claro, descifrado))
        Finally
            carpeta.Delete(True)
        End Try
    End Sub

    <Fact>
    Public Sub LaPalabraSemillaDaSiempreLasMismasClaves()
        Dim cifrado As String
        ' Two separate facades built from the same seed must produce identical cipher text. This
        ' holds because AuxClaves derives key and IV with a fixed salt and iteration count.
        Using uno As New FacadeDll(AlgoritmosCifradoSimetricoE.TripleDES, "palabra semilla")
            cifrado = uno.CifraTexto(TEXTO)
        End Using
        Using dos As New FacadeDll(AlgoritmosCifradoSimetricoE.TripleDES, "palabra semilla")
            Assert.Equal(cifrado, dos.CifraTexto(TEXTO))
            Assert.Equal(TEXTO, dos.DescifraTexto(cifrado))
        End Using

        ' UCKeysSoloClave asks for keys on every keystroke, starting from an empty box.
        Dim claves = AuxClaves.GetClaves(AlgoritmosCifradoSimetricoE.Aes, String.Empty)
        ' For AES, even an empty seed yields a 32-byte key (256 bits, its largest legal size) and
        ' a 16-byte IV (128-bit block). Any other seed must give a different key.
        Assert.Equal(32, claves.KeyMatriz.Length)
        Assert.Equal(16, claves.IVMatriz.Length)
        Assert.NotEqual(AuxClaves.GetClaves(AlgoritmosCifradoSimetricoE.Aes, "otra").Key, claves.Key)
    End Sub

    <Fact>
    Public Sub HashDeUnaCadenaConocida()
        ' "abc" under SHA-256 is the standard test vector. Its 256 bits make 32 bytes, or 64 hex
        ' characters.
        Using hash As New HashCadena("abc", HashMetodosE.Sha256Hash)
            hash.CalculoSincrono()
            Assert.Equal("BA7816BF8F01CFEA414140DE5DAE2223B00361A396177A9CB410FF61F20015AD", hash.ValorHashToCadena)
            Assert.Equal(32, hash.ValorHashToMatrizBytes.Length)
        End Using
    End Sub

    ''' <summary>
    ''' The rows give a key with non-hex characters, a 5-byte key, a 12-byte key with spaces (not an
    ''' AES size) and a key equal to its IV. Each must fail in the constructor with
    ''' CifraSimetricaException.
    ''' </summary>
    <Theory>
    <InlineData("00010203040506070809QQ0B0C0D0E0F", "F0057FCE9261CA90B4DF3E77C3032CB5")>
    <InlineData("0001020304", "F0057FCE9261CA90B4DF3E77C3032CB5")>
    <InlineData("00 01 02 03 04 05 06 07 08 09 0A 0B", "F0057FCE9261CA90B4DF3E77C3032CB5")>
    <InlineData("F0057FCE9261CA90B4DF3E77C3032CB5", "F0057FCE9261CA90B4DF3E77C3032CB5")>
    Public Sub ClavesNoValidasLanzanCifraSimetricaException(key As String, iv As String)
        Assert.Throws(Of CifraSimetricaException)(Sub()
                                                             Dim facade As New FacadeDll(AlgoritmosCifradoSimetricoE.Aes, key, iv)
                                                         End Sub)
    End Sub

    <Fact>
    Public Sub DescifrarConOtraClaveLanzaCifraSimetricaException()
        Dim cifrado As String
        Using facade As New FacadeDll(AlgoritmosCifradoSimetricoE.Aes, "000102030405060708090A0B0C0D0E0F", "F0057FCE9261CA90B4DF3E77C3032CB5")
            cifrado = facade.CifraTexto(TEXTO)
        End Using
        Using otra As New FacadeDll(AlgoritmosCifradoSimetricoE.Aes, "0F0E0D0C0B0A09080706050403020100", "F0057FCE9261CA90B4DF3E77C3032CB5")
            ' A wrong key must reach the caller as CifraSimetricaException, not as whatever the
            ' underlying cipher raises.
            Assert.Throws(Of CifraSimetricaException)(Function() otra.DescifraTexto(cifrado))
        End Using
    End Sub

    ''' <summary>
    ''' "102" holds the digit 2, which is not a binary digit, so the conversion must be rejected.
    ''' </summary>
    <Fact>
    Public Sub UnDigitoQueNoEsDeLaBaseSeRechaza()
        ' The rejection is logged on its way out; under Mono that log write can itself fail with a
        ' sharing violation, so any exception counts.
        Assert.ThrowsAny(Of Exception)(Function() ConversionesEntreBasesNumericas.BinarioToDecimal("102"))
    End Sub

    <Fact>
    Public Sub CancelarUnHashAsincronoVuelveSinExcepcion()
        ' Cancels immediately after starting. The test only requires IsCancelled to be True and no
        ' exception, including from Dispose.
        Using hash As New HashCadena(TEXTO, HashMetodosE.Sha256Hash)
            hash.CalculoAsincrono()
            hash.CancelTask()
            Assert.True(hash.IsCancelled)
        End Using
    End Sub

    ''' <summary>
    ''' Empty on purpose: it gives the log a Disposed subscriber while it is cloned.
    ''' </summary>
    Private Sub LogLiberado(sender As Object, e As EventArgs)
    End Sub

    <Fact>
    Public Sub UnLogConQuienLoEscuchaSeClona()
        ' The clone must reproduce the written text even though a handler is attached to the
        ' original.
        Using log As New SbSencillo()
            AddHandler log.Disposed, AddressOf LogLiberado
            log.LogWriteLine(TEXTO)
            Using copia = log.LogClone()
                Assert.Equal(log.LogToString(), copia.LogToString())
            End Using
        End Using
    End Sub

End Class
