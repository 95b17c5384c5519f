' Runs a symmetric encryption panel. The host first hands over key material through
' ZEntradaInformacion. The user then loads or types plain text, encrypts it with a FacadeDll built
' from the stored algorithm, key and IV, and can save or copy the cipher text. Key, IV and
' AlgoritmoCifrado read the stored _objClaves and throw while it is Nothing, so encrypting before
' ZEntradaInformacion ends in the error branch of AccionCifarTexto. Progress events from the
' facade drive ProgressBar1, while TextBoxComprobacion and ErrorProvider1 report the outcome of
' each action.
Option Explicit On
Option Strict On

Imports CifraSimetricaBiblioteca
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaBiblioteca.Util.Numeros

Public Class UCPanelCifraTexto
    ''' <summary>
    ''' Declared WithEvents, so each new FacadeDll assigned in AccionCifarTexto is hooked to the
    ''' progress handler automatically and the previous instance is unhooked.
    ''' </summary>
    Private WithEvents _objFacadeDll As FacadeDll = Nothing
    Private _outputConstanteEnumeracion As CryptoActionE = Nothing
    Private _objClaves As CifraSimetricaClave
#Region "Progreso de la info de la clase auxiliar en la ProgresBar"
    Private Sub _objFacadeDll_PorcentajeRealizado(sender As Object, e As PorcentajeRealizadoEventArgs) Handles _objFacadeDll.PorcentajeRealizado
        ' ProgressBar raises ArgumentOutOfRangeException if the reported percentage falls outside
        ' its Minimum and Maximum.
        ProgressBar1.Value = e.ProcentajeRealizado
    End Sub
#End Region
#Region "Información de entrada al user control"
    ''' <summary>La clase/objeto Claves no se puede hacer visible en el entorno. 
    ''' Al generar el componente desde el entorno el objeto Claves aparecerá como IntPtr por lo que se hace 
    ''' necesario crear explícitamente esta variante</summary>
    ''' <param name="objInfoClaves">Objeto que encapsula toda la información
    ''' necesaria para poder hacer operaciones de cifrado/descifrado</param>
    <CLSCompliant(False)>
    Public Sub ZEntradaInformacion(objInfoClaves As CifraSimetricaClave)
        Try
            ' Stores a new CifraSimetricaClave built from the argument rather than the argument
            ' itself; any exception from that constructor is rethrown unchanged to the caller.
            _objClaves = New CifraSimetricaClave(objInfoClaves)
        Catch ex As Exception
            ' aki se puede gestionar el error mencionado en la descripcion general
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Hidden from the Properties window; like IV and AlgoritmoCifrado, it throws ArgumentException
    ''' until ZEntradaInformacion has stored keys.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property Key As String
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.Key
        End Get
    End Property
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property IV As String
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.IV
        End Get
    End Property
    <ComponentModel.Browsable(False)>
    <CLSCompliant(False)>
    Public ReadOnly Property AlgoritmoCifrado As AlgoritmosCifradoSimetricoE
        Get
            If _objClaves Is Nothing Then Throw New ArgumentException("El valor del objeto claves es nothing")
            Return _objClaves.AlgoritmoDeCifrado
        End Get
    End Property
#End Region

#Region "Información Publica que se deberia poder rescatar desde la GUI de acuerdo con la finalidad del UserControl"
    ''' <summary>
    ''' Both text properties map straight to the text boxes, so the host can preset plain text or
    ''' read the result without touching the controls.
    ''' </summary>
    Public Property TextoEnClaro As String
        Get
            Return TextBoxTextoEnClaro.Text
        End Get
        Set(value As String)
            TextBoxTextoEnClaro.Text = value
        End Set
    End Property
    Public Property TextoCifrado As String
        Get
            Return TextBoxTextoCifrado.Text
        End Get
        Set(value As String)
            TextBoxTextoCifrado.Text = value
        End Set
    End Property
#End Region
    Private Sub ButtonHacerOperacion_Click(sender As Object, e As EventArgs) Handles ButtonHacerOperacion.Click
        AccionCifarTexto()
    End Sub
    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click
        AccionButtonLoad()
    End Sub
    Private Sub ButtonTextoClaroBorrar_Click(sender As Object, e As EventArgs) Handles ButtonTextoClaroBorrar.Click
        AccionButtonTextoClaroBorrar()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        AccionButtonSave()
    End Sub

    Private Sub ButtonTextoCifradoBorrar_Click(sender As Object, e As EventArgs) Handles ButtonTextoCifradoBorrar.Click
        AccionButtonTextoCifradoBorrar()
    End Sub
    
    Private Sub ButtonTextoCifradoCopiar_Click(sender As Object, e As EventArgs) Handles ButtonTextoCifradoCopiar.Click
        AccionButtonTextoCifradoCopiar()
    End Sub

#Region "CIFRADO"
    Private Sub AccionButtonLoad()
        ' Clears the previous text, status and label error before loading, so a failed load leaves
        ' only the new error on screen.
        TextBoxTextoEnClaro.Clear()
        TextBoxComprobacion.Clear()
        ErrorProvider1.SetError(LabelTituloTextoClaro, String.Empty)
        Dim objMenuArchivo As MenuArchivo = Nothing
        Try
            objMenuArchivo = New MenuArchivo()
            Me.TextBoxTextoEnClaro.Text = objMenuArchivo.Accion_ArchivoAbrir
        Catch ex As Exception
            ' On failure the exception message goes into the plain-text box itself, alongside a
            ' status line and an error icon on its label.
            TextBoxTextoEnClaro.Text = ex.Message
            TextBoxComprobacion.Text = "Problemas al cargar el texto"
            ErrorProvider1.SetError(LabelTituloTextoClaro, ex.Message)
        Finally
            objMenuArchivo = Nothing
        End Try
    End Sub

    Private Sub AccionButtonTextoClaroBorrar()
        TextBoxTextoEnClaro.Clear()
    End Sub

    Private Sub AccionButtonSave()
        TextBoxComprobacion.Clear()
        ' The save writes whatever TextBoxTextoCifrado holds, which may be an earlier error report
        ' rather than cipher text.
        ErrorProvider1.SetError(LabelTituloTextoCifrado, String.Empty)
        Try
            Dim objMenuArchivo As New MenuArchivo()
            objMenuArchivo.Accion_ArchivoGuardarComo(TextBoxTextoCifrado.Text)
        Catch ex As Exception
            ' A failed save replaces the content of the cipher text box with the exception
            ' message.
            TextBoxTextoCifrado.Text = ex.Message
            TextBoxComprobacion.Text = "Problemas al guardar el texto."
            ErrorProvider1.SetError(LabelTituloTextoCifrado, ex.Message)
        Finally
        End Try
    End Sub

    Private Sub AccionButtonTextoCifradoBorrar()
        TextBoxTextoCifrado.Clear()
    End Sub
    Private Sub AccionButtonTextoCifradoCopiar()
        TextBoxTextoCifrado.SelectAll()
        TextBoxTextoCifrado.Copy()
        ' Moving the caret to the end drops the selection made for the copy.
        TextBoxTextoCifrado.SelectionStart = TextBoxTextoCifrado.TextLength
        TextBoxTextoCifrado.Invalidate()
    End Sub

    Private Sub AccionCifarTexto()
        Dim msgError As Boolean
        Dim strTextoAOperar As String = String.Empty
        Dim strTextoCifrado As String = String.Empty
        Dim strTextoDescifrado As String = String.Empty
        ' Resets the output, the status colour and the button's error before each run, so nothing
        ' from a previous run remains.
        TextBoxTextoCifrado.Clear()
        TextBoxComprobacion.Clear()
        TextBoxComprobacion.BackColor = Drawing.SystemColors.Window
        ErrorProvider1.SetError(ButtonHacerOperacion, String.Empty)

        'Validaciones generales, previas al proceso de cifrado
        If TextBoxTextoEnClaro.TextLength < 1 Then
            ' Empty input skips encryption entirely and leads straight to the ERROR status at the
            ' end of the method.
            msgError = True
            TextBoxTextoCifrado.Text = "¡¡ PROBLEMILLA !! No hay ningun texto para cifrar"
            ErrorProvider1.SetError(ButtonHacerOperacion, "¡¡ PROBLEMILLA !! No hay ningun texto para cifrar")
        End If

        If Not msgError Then
            'Hay un texto para cifrar, comprobar si se ha generado una "clave"
            Try
                ' Builds a fresh facade on every run from the current properties; if no keys were
                ' supplied, the property getter throws here and the catch below reports it.
                _objFacadeDll = New FacadeDll(Me.AlgoritmoCifrado, Me.Key, Me.IV)
                strTextoAOperar = Me.TextBoxTextoEnClaro.Text
                strTextoCifrado = _objFacadeDll.CifraTexto(strTextoAOperar)
                TextBoxTextoCifrado.Text = strTextoCifrado
                If CheckBoxComprobarDescifrado.Checked Then
                    ' Optional round trip: decrypts the fresh cipher text and compares it
                    ' ordinally with the input. For example, "hola" must come back exactly as
                    ' "hola" for the Honeydew result.
                    strTextoDescifrado = _objFacadeDll.DescifraTexto(strTextoCifrado)
                    If Not String.Equals(strTextoAOperar, strTextoDescifrado) Then
                        Me.TextBoxComprobacion.Text = "El cifrado no es seguro; Hay problemas al descifrar"
                        TextBoxComprobacion.BackColor = Drawing.Color.OrangeRed
                    Else
                        Me.TextBoxComprobacion.Text = "Descifrado comprobado. OK"
                        TextBoxComprobacion.BackColor = Drawing.Color.Honeydew
                    End If
                Else
                    Me.TextBoxComprobacion.Text = "-------------> OK"
                    TextBoxComprobacion.BackColor = Drawing.SystemColors.Window
                End If
            Catch ex As Exception
                msgError = True
                ' Builds a multi-line report with the algorithm, key, IV and exception message.
                ' The null-conditional accesses let it run even when _objClaves is Nothing, in
                ' which case those three fields print empty.
                Using objSm As New IO.StringWriter(Globalization.CultureInfo.CurrentCulture)
                    objSm.WriteLine("Proceso de cifrado de un texto")
                    objSm.WriteLine(" - Iniciado")
                    objSm.WriteLine(" - Algoritmo de cifrado .....: " & _objClaves?.AlgoritmoDeCifrado.ToString)
                    objSm.WriteLine(" - Clave de cifrado .........: " & _objClaves?.Key)
                    objSm.WriteLine(" - Vector de inicialización .: " & _objClaves?.IV)
                    objSm.WriteLine(ex.Message)
                    objSm.Flush()
                    Me.TextBoxTextoCifrado.Text = objSm.ToString
                    ' The same report is shown in the cipher text box and as the button's error
                    ' tooltip.
                    ErrorProvider1.SetError(ButtonHacerOperacion, objSm.ToString)

                End Using
            End Try
        End If

        ' This final status replaces the text written by the round-trip check, but on success the
        ' back colour set there is kept.
        If Not msgError Then
            TextBoxComprobacion.Text = " - Terminado sin problemas"
        Else
            TextBoxComprobacion.Text = "ERROR - El proceso no se ha realizado"
            TextBoxComprobacion.BackColor = Drawing.Color.OrangeRed
        End If

        ' Resets the locals at the end; this has no effect outside the method.
        msgError = False
        strTextoAOperar = Nothing
        strTextoCifrado = Nothing
        strTextoDescifrado = Nothing
    End Sub
#End Region
End Class
