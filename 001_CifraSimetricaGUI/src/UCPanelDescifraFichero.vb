' Provides a panel that decrypts one file into another, using a key, IV and algorithm supplied
' beforehand through ZEntradaInformacion. The decrypt button clears the panel and checks both
' file-name choosers. It then builds a new FacadeDll from the stored keys and calls
' DescifraFichero, reporting failures in the observations box and the error provider. Progress
' events from the facade and from the file comparer drive the same progress bar and status box.
' Entering the output chooser proposes a decrypted file name, derived from the encrypted one, in
' the same folder.
Imports CifraSimetricaBiblioteca.Util.Criptografia
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports System.IO
Imports CifraSimetricaBiblioteca
Imports CifraSimetricaBiblioteca.Util.Numeros
Imports CifraSimetricaBiblioteca.Util.IO


Public Class UCPanelDescifraFichero

    ''' <summary>
    ''' A new instance is made on every decryption; because the field is WithEvents, assigning it
    ''' moves the PorcentajeRealizado handler to that instance.
    ''' </summary>
    Private WithEvents _objFacadeDll As FacadeDll = Nothing
    Private _outputConstanteEnumeracion As CryptoActionE
    Private WithEvents _objComparaFicheros As FileCompare = New FileCompare

    ''' <summary>
    ''' Holds the key object built in ZEntradaInformacion; Key, IV and AlgoritmoCifrado read from it
    ''' and throw while it is Nothing.
    ''' </summary>
    Private _objClaves As CifraSimetricaClave

    Private Sub _objFacadeDll_PorcentajeRealizado(ByVal sender As Object, ByVal e As PorcentajeRealizadoEventArgs) _
        Handles _objFacadeDll.PorcentajeRealizado
        Me.ProgressBar1.Value = e.ProcentajeRealizado
        Me.TextBoxComprobacion.Text = e.IdentificadorMasPorcentaje

    End Sub

    Private Sub _objComparaFicheros_PorcentajeRealizado(ByVal sender As Object, ByVal e As PorcentajeRealizadoEventArgs) _
       Handles _objComparaFicheros.PorcentajeRealizado
        Me.ProgressBar1.Value = e.ProcentajeRealizado
        Me.TextBoxComprobacion.Text = e.IdentificadorMasPorcentaje
    End Sub

    ''' <summary>Cargar los valores en el cuadro de texto</summary>
    <CLSCompliant(False)> _
    Public Sub ZEntradaInformacion(ByVal objInfoClaves As CifraSimetricaClave)
        Try
            ' Builds a separate key object from the supplied one; any failure is rethrown to the
            ' caller with its stack unchanged.
            Me._objClaves = New CifraSimetricaClave(objInfoClaves)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Key() As String
        Get

            ' Guards against use before ZEntradaInformacion. In AccionDescifarFichero this
            ' exception is raised inside the Try, so it is shown as the error message.
            If (Me._objClaves Is Nothing) Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If
            Return Me._objClaves.Key

        End Get

    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property IV() As String
        Get

            If (Me._objClaves Is Nothing) Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If
            Return Me._objClaves.IV
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    <CLSCompliant(False)> _
    Public ReadOnly Property AlgoritmoCifrado() As AlgoritmosCifradoSimetricoE
        Get

            If (Me._objClaves Is Nothing) Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If

            Return Me._objClaves.AlgoritmoDeCifrado

        End Get
    End Property

    Private Sub ButtonHacerOperacion_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ButtonHacerOperacion.Click

        AccionDescifarFichero()

    End Sub

    Private Sub ButtonTextoObservacionesBorrar_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ButtonTextoObservacionesBorrar.Click
        AccionButtonTextoObservacionesBorrar()

    End Sub

    Private Sub AccionButtonTextoObservacionesBorrar()
        Me.TextBoxTextoObservaciones.Clear()
        Me.TextBoxTextoObservaciones.BackColor = SystemColors.Window
        Me.TextBoxTextoObservaciones.Invalidate()

        Me.TextBoxComprobacion.Clear()
        Me.TextBoxComprobacion.BackColor = SystemColors.Control
        Me.TextBoxComprobacion.Invalidate()

        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Invalidate()

        ErrorProvider1.SetError(Me.ButtonHacerOperacion, String.Empty)

        ' Refresh plus DoEvents repaints the cleared controls at once, so the reset is visible
        ' before the decryption, which runs synchronously in the click handler.
        Me.Refresh()
        My.Application.DoEvents()

    End Sub

    Private Sub AccionDescifarFichero()

        Call AccionButtonTextoObservacionesBorrar()
        ' Both name checks run before deciding, so every missing name is listed, not only the
        ' first.
        Dim huboErrores As Boolean

        If Me.UcEscogeNombreFicheroCifrado.ZIsEmpry Then

            Me.TextBoxTextoObservaciones.AppendText("Falta el nombre del " & _
                                                    "fichero cifrado" & Environment.NewLine)
            huboErrores = True
        End If

        If Me.UcEscogeNombreFicheroDescifrado.ZIsEmpry Then
            Me.TextBoxTextoObservaciones.AppendText("Falta el nombre del " & _
                                                    "fichero descifrado" & Environment.NewLine)
            huboErrores = True
        End If

        If huboErrores = False Then

            Me.TextBoxComprobacion.AppendText("Trabajando")

            Me.TextBoxTextoObservaciones.AppendText("Descifrando" & Environment.NewLine)

            Try

                ' Constructing the facade reads Key, IV and AlgoritmoCifrado, which throw if no
                ' keys were loaded; that case lands in the Catch below.
                Me._objFacadeDll = New FacadeDll(Me.AlgoritmoCifrado, Me.Key, Me.IV)

                Me._objFacadeDll.DescifraFichero(Me.UcEscogeNombreFicheroCifrado.ZToFileInfo(), _
                                                Me.UcEscogeNombreFicheroDescifrado.ZToFileInfo())

            Catch ex As Exception
                huboErrores = True
                ' Assigning Text replaces the earlier Descifrando line, so only the exception
                ' message remains.
                Me.TextBoxTextoObservaciones.Text = ex.Message
                ErrorProvider1.SetError(Me.ButtonHacerOperacion, ex.Message)
            End Try

        End If

        ' Covers both validation failures and exceptions, since both set huboErrores.
        If huboErrores = False Then
            Me.TextBoxComprobacion.Text = " - Terminado sin problemas"
        Else
            Me.TextBoxComprobacion.Text = "ERROR - El proceso no se ha realizado"
            Me.TextBoxComprobacion.BackColor = Color.OrangeRed
        End If

    End Sub

    Private Sub UcEscogeNombreFicheroDescifrado_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles UcEscogeNombreFicheroDescifrado.Enter

        ' Runs each time focus enters the output chooser, which also clears the panel's messages
        ' and progress.
        Call GenerarNombreFicheroDescifrado()

    End Sub

    ''' <summary>Genera un nombre a partir del fichero que quiere descifrar</summary>
    Private Sub GenerarNombreFicheroDescifrado()

        Call AccionButtonTextoObservacionesBorrar()

        ' A name is proposed only when a source is chosen and the output is still empty, so text
        ' already in the output chooser is not overwritten.
        If (Me.UcEscogeNombreFicheroCifrado.ZIsEmpry = False) And _
            (Me.UcEscogeNombreFicheroDescifrado.ZIsEmpry = True) Then

            Dim miFicheroInfo As FileInfo = Me.UcEscogeNombreFicheroCifrado.ZToFileInfo()

            Dim stringFileName As String = miFicheroInfo.Name
            Dim esNomnreGenerado As Boolean = False

            Dim palabraReconocida As String = "descifrado"

            ' A result of 0 or less means the word is absent or starts the name; if it appears
            ' later, no name is generated.
            If stringFileName.IndexOf(palabraReconocida, 0) <= 0 Then

                'Busca las palabras por ejemplo si el nombre es FicheroTout__cifrada__.text
                'palabraEncrypted sera cifrada
                Dim posIniPalabraEncrypted As Integer = -1

                Dim posFinPalabraEncypted As Integer = -1

                Dim palabraEncrypted As String = String.Empty

                posIniPalabraEncrypted = stringFileName.IndexOf("__", 0)

                ' A marker at index 0 is ignored, so a name starting with __ falls through to the
                ' dot rule below.
                If posIniPalabraEncrypted > 0 Then

                    posFinPalabraEncypted = _
                                stringFileName.IndexOf("__", posIniPalabraEncrypted + "__".Length)

                End If

                If posIniPalabraEncrypted > 0 AndAlso posFinPalabraEncypted > 0 Then

                    ' For Informe__cifrada__.txt, posIni is 7 and posFin is 16, giving a length of
                    ' 16 - 2 - 7 = 7, so the extracted word is cifrada and the name becomes
                    ' Informe__descifrado__.txt.
                    Dim longDeReemplazar As Int32 = _
                          posFinPalabraEncypted - "__".Length - posIniPalabraEncrypted

                    palabraEncrypted = stringFileName.Substring(posIniPalabraEncrypted + "__".Length, _
                                        longDeReemplazar)

                    ' Only the word between the underscores is replaced, not its other occurrences.
                    stringFileName = stringFileName.Substring(0, posIniPalabraEncrypted + "__".Length) & palabraReconocida & stringFileName.Substring(posFinPalabraEncypted)

                    ' For a name with no extension, such as A__x__cifrada, the result
                    ' A__descifrado__cifrada ends with cifrada; replacing every occurrence of
                    ' cifrada with the extracted word gives A__descifrado__x.
                    If stringFileName.EndsWith("cifrada") Then
                        stringFileName = stringFileName.Replace("cifrada", palabraEncrypted)
                    End If

                    esNomnreGenerado = True

                End If

                If esNomnreGenerado = False Then

                    ' Without markers, datos becomes datos.descifrado, and datos.bin becomes
                    ' datos__descifrado__.bin; every dot in the name is replaced, not only the
                    ' last.
                    If stringFileName.IndexOf("."c, 0) < 0 Then
                        stringFileName = stringFileName & "." & palabraReconocida
                    Else
                        Dim palabraReemplazada As String = "__" & palabraReconocida & "__."

                        stringFileName = stringFileName.Replace(".", palabraReemplazada)
                    End If

                    esNomnreGenerado = True
                End If

            End If

            If esNomnreGenerado = True Then

                ' The proposed name is placed in the same directory as the encrypted file.
                Me.UcEscogeNombreFicheroDescifrado.Text = Path.Combine(miFicheroInfo.DirectoryName, 
                     stringFileName)

            End If

        End If

    End Sub

End Class
