' Encrypts a chosen plain file into a chosen output file, using the algorithm, key and IV handed
' in earlier through ZEntradaInformacion. Clicking the operation button clears the status area,
' checks both file names, builds a FacadeDll from the stored keys and encrypts. When the check box
' is ticked, it also decrypts into a temporary file and compares that with the original. Progress
' events from both the facade and the comparer drive the same progress bar and status box.
' Entering the output-name chooser proposes a name derived from the plain file's name.
Imports CifraSimetricaBiblioteca
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaBiblioteca.Util.Log

Public Class UCPanelCifraFichero


    ''' <summary>
    ''' Replaced on every operation; WithEvents moves the PorcentajeRealizado handler onto each new
    ''' instance.
    ''' </summary>
    Private WithEvents _objFacadeDll As FacadeDll = Nothing
    'Esta instancia de las constantes de acción, se crea para poder usar el intelisense sin tener que escribir 'CryptoActionE.' podria usarse por ejemplo en un Select Case
    Private _outputConstanteEnumeracion As CryptoActionE = Nothing
    ''' <summary>
    ''' One comparer serves every verification run.
    ''' </summary>
    Private WithEvents _objComparaFicheros As New CifraSimetricaBiblioteca.Util.IO.FileCompare

    ''' <summary>
    ''' Stays Nothing until ZEntradaInformacion runs, and the three properties below throw while it
    ''' is.
    ''' </summary>
    Private _objClaves As CifraSimetricaClave


#Region "Eventos controles"
    ''' <summary>
    ''' Both handlers write to the same controls, so whichever operation is running shows its
    ''' progress there; a percentage outside the bar's Minimum..Maximum makes the Value setter
    ''' throw.
    ''' </summary>
    Private Sub _objFacadeDll_PorcentajeRealizado(ByVal sender As Object, ByVal e As CifraSimetricaBiblioteca.Util.Numeros.PorcentajeRealizadoEventArgs) Handles _objFacadeDll.PorcentajeRealizado
        Me.ProgressBar1.Value = e.ProcentajeRealizado
        Me.TextBoxComprobacion.Text = e.IdentificadorMasPorcentaje
    End Sub

    Private Sub _objComparaFicheros_PorcentajeRealizado(ByVal sender As Object, ByVal e As CifraSimetricaBiblioteca.Util.Numeros.PorcentajeRealizadoEventArgs) Handles _objComparaFicheros.PorcentajeRealizado
        Me.ProgressBar1.Value = e.ProcentajeRealizado
        Me.TextBoxComprobacion.Text = e.IdentificadorMasPorcentaje
    End Sub

#End Region


#Region "Propiedades/Metodos públicos"

    <CLSCompliant(False)>
    Public Sub ZEntradaInformacion(ByVal objInfoClaves As CifraSimetricaClave)
        Try
            ' Later reads of Key, IV and AlgoritmoCifrado use this new instance built from the
            ' argument.
            _objClaves = New CifraSimetricaClave(objInfoClaves) 'Creo una copia
        Catch ex As Exception
            Throw
        End Try
    End Sub

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property Key As String
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.Key
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property IV As String
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.IV
        End Get
    End Property

    <System.ComponentModel.Browsable(False)>
    <CLSCompliant(False)>
    Public ReadOnly Property AlgoritmoCifrado As AlgoritmosCifradoSimetricoE
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.AlgoritmoDeCifrado
        End Get
    End Property
#End Region

#Region "Eventos Control"
    Private Sub ButtonHacerOperacion_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHacerOperacion.Click
        AccionCifarFichero()
    End Sub

    Private Sub ButtonTextoObservacionesBorrar_Click(sender As Object, e As EventArgs) Handles ButtonTextoObservacionesBorrar.Click
        AccionButtonTextoObservacionesBorrar()
    End Sub
#End Region 'Eventos de controles


#Region "Métodos privados"

    ''' <summary>
    ''' Resets text, colours, progress and the error mark. Refresh and DoEvents paint that cleared
    ''' state before the long synchronous work that follows on the UI thread.
    ''' </summary>
    Private Sub AccionButtonTextoObservacionesBorrar()
        Me.TextBoxTextoObservaciones.Clear()
        Me.TextBoxTextoObservaciones.BackColor = SystemColors.Window
        Me.TextBoxTextoObservaciones.Invalidate()

        Me.TextBoxComprobacion.Clear()
        Me.TextBoxComprobacion.BackColor = SystemColors.Control
        Me.TextBoxComprobacion.Invalidate()

        Me.ProgressBar1.Value = 0
        Me.ProgressBar1.Invalidate()

        Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, String.Empty)

        Me.Refresh()
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from start to finish, and the last block sets the final status line
    ''' from comprobanDatos.
    ''' </summary>
    Private Sub AccionCifarFichero()
        AccionButtonTextoObservacionesBorrar()
        ' True means a name was missing, an exception was caught or the check found a difference,
        ' and the final status at the end of this method depends on it.
        Dim comprobanDatos As Boolean

        ' Both checks always run, so two missing names give two lines.
        If UcEscogeNombreFicheroClaro.ZIsEmpry Then
            Me.TextBoxTextoObservaciones.AppendText("Falta el nombre del fichero en claro" & System.Environment.NewLine)
            comprobanDatos = True
        End If

        If UcEscogeNombreFicheroCifrado.ZIsEmpry Then
            Me.TextBoxTextoObservaciones.AppendText("Falta el nombre del fichero cifrado" & System.Environment.NewLine)
            comprobanDatos = True
        End If

        If Not comprobanDatos Then
            Me.TextBoxComprobacion.AppendText("Trabajando")
            Me.TextBoxTextoObservaciones.AppendText("Cifrando" & System.Environment.NewLine)
            Try
                ' With no keys loaded, these property reads throw ArgumentException, which lands
                ' in the Catch below like any other failure.
                _objFacadeDll = New FacadeDll(Me.AlgoritmoCifrado, Me.Key, Me.IV)
                _objFacadeDll.CifraFichero(UcEscogeNombreFicheroClaro.ZToFileInfo, UcEscogeNombreFicheroCifrado.ZToFileInfo)

                If CheckBoxComprobarDescifrado.Checked Then
                    'He pedido comprobar el cifrado!
                    Me.TextBoxTextoObservaciones.AppendText("Comprobando el cifrado" & System.Environment.NewLine)

                    ' GetTempFileName creates an empty file and returns its path, and decryption
                    ' then writes into that file.
                    Dim temporTxt As String = IO.Path.GetTempFileName()
                    Dim tempFile As New IO.FileInfo(temporTxt)

                    Me.TextBoxTextoObservaciones.AppendText("Descifrando el fichero" & System.Environment.NewLine)
                    _objFacadeDll.DescifraFichero(UcEscogeNombreFicheroCifrado.ZToFileInfo, tempFile)

                    Me.TextBoxTextoObservaciones.AppendText("Comprobando que son iguales" & System.Environment.NewLine)
                    ' A result of False counts as a failed operation, the same as an exception.
                    If Not _objComparaFicheros.Equals(UcEscogeNombreFicheroClaro.ZToFileInfo, tempFile) Then
                        Me.TextBoxComprobacion.Text = "El cifrado no es seguro; Hay problemas al descifrar"
                        Me.TextBoxComprobacion.BackColor = Drawing.Color.OrangeRed
                        Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, Me.TextBoxComprobacion.Text)
                        comprobanDatos = True
                        ' Stops only while a debugger is attached and has no effect otherwise.
                        If Debugger.IsAttached Then Debugger.Break()
                    Else
                        Me.TextBoxComprobacion.Text = "Descifrado comprobado. OK"
                        Me.TextBoxComprobacion.BackColor = Drawing.Color.Honeydew
                    End If

                    'Eliminar el último temporal
                    tempFile.Delete()
                Else
                    ' This branch runs when no check was requested.
                    Me.TextBoxComprobacion.Text = "-------------> OK"
                    Me.TextBoxComprobacion.BackColor = SystemColors.Window
                End If


            Catch ex As Exception
                ' Catches failures from creating the facade, encrypting, decrypting and comparing.
                ' The null-conditional reads let the report be built even when no keys were ever
                ' loaded, and they leave those fields blank.
                comprobanDatos = True
                Using sw As New System.IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                    sw.WriteLine("Proceso de cifrado de un Fichero")
                    sw.WriteLine(" - Iniciado")
                    sw.WriteLine(" - " & "Algoritmo de cifrado .......: " & _objClaves?.AlgoritmoDeCifrado.ToString)
                    sw.WriteLine(" - " & "Clave de cifrado ...........: " & _objClaves?.Key)
                    sw.WriteLine(" - " & "Vector de inicialización ...: " & _objClaves?.IV)
                    sw.WriteLine(" - " & "Nombre del Fichero claro ...: " & UcEscogeNombreFicheroClaro.Text)
                    sw.WriteLine(" - " & "Nombre del Fichero cifrado .: " & UcEscogeNombreFicheroCifrado.Text)

                    sw.WriteLine(ex.Message)

                    sw.Flush()
                    ' Replaces the lines appended so far instead of adding to them. The same text
                    ' becomes the error provider's message on the button.
                    Me.TextBoxTextoObservaciones.Text = sw.ToString
                    Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, sw.ToString)
                End Using

            End Try
        End If

        ' Overwrites any earlier status message; after a good check, "Descifrado comprobado. OK"
        ' turns into " - Terminado sin problemas" and keeps its Honeydew background.
        If Not comprobanDatos Then
            Me.TextBoxComprobacion.Text = " - Terminado sin problemas"
        Else
            Me.TextBoxComprobacion.Text = "ERROR - El proceso no se ha realizado"
            Me.TextBoxComprobacion.BackColor = Drawing.Color.OrangeRed
        End If

    End Sub

#End Region 'Métodos privados

    Private Sub UcEscogeNombreFicheroCifrado_Enter(sender As Object, e As EventArgs) Handles UcEscogeNombreFicheroCifrado.Enter
        GenerarNombreFicheroCifrado()
    End Sub

    ''' <summary>
    ''' Also clears the results area every time the output field gets focus.
    ''' </summary>
    Private Sub GenerarNombreFicheroCifrado()
        AccionButtonTextoObservacionesBorrar()

        ' A name is proposed only when a plain file is chosen and the output box is empty, so a
        ' name the user typed is never overwritten.
        If UcEscogeNombreFicheroClaro.ZIsEmpry Then Exit Sub
        If Not UcEscogeNombreFicheroCifrado.ZIsEmpry Then Exit Sub

        Const cifradoSufFijo As String = ".cifrada"
        Dim temp As System.IO.FileInfo = UcEscogeNombreFicheroClaro.ZToFileInfo
        Dim newName As String
        newName = temp.Name
        ' For "datos.txt", dots become "__" to give "datos__txt", then "__" and ".cifrada" are
        ' added to give "datos__txt__.cifrada".
        newName = newName.Replace(".", "__")
        newName = newName & "__"
        newName = newName & cifradoSufFijo


        ' The proposed file goes in the plain file's directory.
        UcEscogeNombreFicheroCifrado.Text = System.IO.Path.Combine(temp.DirectoryName, newName)

    End Sub
End Class
