Imports CifraSimetricaBiblioteca
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaBiblioteca.Util.Log
Imports CifraSimetricaBiblioteca.Util.Numeros

Public Class UCPanelDescifraTexto
    Private WithEvents _objFacadeDll As FacadeDll = Nothing
    Private _outputConstanteEnumeracion As CryptoActionE = Nothing
    Private _objClaves As CifraSimetricaClave

    Private Sub _objFacadeDll_PorcentajeRealizado(sender As Object, e As PorcentajeRealizadoEventArgs) Handles _objFacadeDll.PorcentajeRealizado
        ' ProgressBar.Value throws ArgumentOutOfRangeException outside Minimum..Maximum (0..100
        ' here), so the reported percentage must stay in that range.
        Me.ProgressBar1.Value = e.ProcentajeRealizado
    End Sub


    ''' <summary>
    ''' Recibe el objeto de tipo información de claves de la partición GUI y genera internamento otro objeto que tipo clave que utilizara la capa de biblioteca Util
    ''' </summary>
    ''' <param name="objInfoClaves">Objeto [cifraSimetricaClave] con los datos de la clave </param>
    <CLSCompliant(False)>
    Public Sub ZEntradaInformacion(objInfoClaves As CifraSimetricaClave)
        ' The stored object is what Key, IV and AlgoritmoCifrado read. Dispose releases it.
        Try
            'Hago una copia del objeto recibido
            _objClaves = New CifraSimetricaClave(objInfoClaves)

            ' Este objeto se utilizará como parametro de entrada en los metodos del Facade del dll Util
            ' Util expecta tipos clave y string para la Llave de cifrado / descifrado y Vector de inicialización

        Catch ex As Exception
            ' Throw with no argument keeps the original stack trace for the caller.
            Throw
        End Try
    End Sub



    ''' <summary>
    ''' Llave de cifrado / descifrado
    ''' </summary>
    ''' <remarks>Utilizado por las capas de servicio de la biblioteca de clases Util.Criptografia y Util.Seguridad</remarks>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property Key() As String
        Get
            ' Key, IV and AlgoritmoCifrado all throw until ZEntradaInformacion has stored a key
            ' object.
            If _objClaves Is Nothing Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If
            Return _objClaves.Key
        End Get
    End Property

    ''' <summary>
    ''' Vector de inicialización
    ''' </summary>
    ''' <remarks>Utilizado por las capas de servicio de la biblioteca de clases Util.Criptografia y Util.Seguridad</remarks>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property IV() As String
        Get
            If _objClaves Is Nothing Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If
            Return _objClaves.IV
        End Get
    End Property

    ''' <summary>
    ''' Proporciona el valor de la enumeracion que indica el Algoritno de cifrado que utiliza el cuadro de mando
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <CLSCompliant(False)>
    Public ReadOnly Property AlgoritmoCifrado As AlgoritmosCifradoSimetricoE
        Get
            If _objClaves Is Nothing Then
                Throw New ArgumentException("El valor del objeto claves es nothing")
            End If

            Return _objClaves.AlgoritmoDeCifrado
        End Get
    End Property

    ''' <summary>
    ''' Texto en claro
    ''' </summary>
    Public Property TextoDescifrado() As String
        Get
            Return Me.TextBoxTextoDescifrado.Text
        End Get
        Set(value As String)
            Me.TextBoxTextoDescifrado.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Cadena cifrada proporcionada por la capa util
    ''' </summary>
    Public Property TextoCifrado() As String
        Get
            Return Me.TextBoxTextoCifrado.Text
        End Get
        Set(value As String)
            Me.TextBoxTextoCifrado.Text = value
        End Set
    End Property

    Private Sub ButtonHacerOperacion_Click(sender As Object, e As EventArgs) Handles ButtonHacerOperacion.Click
        Call Me.AccionDescifarTexto()
    End Sub

    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click
        Call Me.AccionButtonLoad()
    End Sub

    Private Sub ButtonTextoClaroBorrar_Click(sender As Object, e As EventArgs) Handles ButtonTextoClaroBorrar.Click
        Call Me.AccionButtonTextoClaroBorrar()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Call Me.AccionButtonSave()
    End Sub

    Private Sub ButtonTextoCifradoBorrar_Click(sender As Object, e As EventArgs) Handles ButtonTextoCifradoBorrar.Click
        Call Me.AccionButtonTextoCifradoBorrar()
    End Sub

    Private Sub ButtonTextoCifradoCopiar_Click(sender As Object, e As EventArgs) Handles ButtonTextoCifradoCopiar.Click
        Call Me.AccionButtonTextoCifradoCopiar()
    End Sub

    Private Sub AccionButtonLoad()
        ' Old text, status and error icon are cleared first, so only the new file or the new
        ' failure is shown.
        Me.TextBoxTextoCifrado.Clear()
        Me.TextBoxComprobacion.Clear()
        Me.ErrorProvider1.SetError(Me.LabelTituloTextoCifrado, String.Empty)
        Dim objMenuArchivo As MenuArchivo
        Try
            objMenuArchivo = New MenuArchivo
            Me.TextBoxTextoCifrado.Text = objMenuArchivo.Accion_ArchivoAbrir()
        Catch ex As Exception
            Me.TextBoxTextoCifrado.Text = ex.Message
            Me.TextBoxComprobacion.Text = "Problemas al cargar el texto"
            Me.ErrorProvider1.SetError(Me.LabelTituloTextoCifrado, ex.Message)
        Finally
            objMenuArchivo = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' This button sits beside the encrypted-text box and clears that box.
    ''' </summary>
    Private Sub AccionButtonTextoClaroBorrar()
        Me.TextBoxTextoCifrado.Clear()
    End Sub

    Private Sub AccionButtonSave()
        Me.TextBoxComprobacion.Clear()
        Me.ErrorProvider1.SetError(Me.LabelTituloTextoDescifrado, String.Empty)
        Try
            Dim objMenuArchivo As New MenuArchivo
            objMenuArchivo.Accion_ArchivoGuardarComo(Me.TextBoxTextoDescifrado.Text)
        Catch ex As Exception
            Me.TextBoxTextoDescifrado.Text = ex.Message
            Me.TextBoxComprobacion.Text = "Problemas al guardar el texto."
            Me.ErrorProvider1.SetError(Me.LabelTituloTextoDescifrado, ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' This button sits beside the decrypted-text box and clears that box.
    ''' </summary>
    Private Sub AccionButtonTextoCifradoBorrar()
        Me.TextBoxTextoDescifrado.Clear()
    End Sub

    Private Sub AccionButtonTextoCifradoCopiar()
        ' The whole box is selected so Copy puts all of the decrypted text on the clipboard.
        Me.TextBoxTextoDescifrado.SelectAll()
        Me.TextBoxTextoDescifrado.Copy()
        Me.TextBoxTextoDescifrado.SelectionStart = Me.TextBoxTextoDescifrado.TextLength
        Me.TextBoxTextoDescifrado.Invalidate()
    End Sub

    Private Sub AccionDescifarTexto()
        ' Output, status text, status colour and error icon are reset, so nothing from a previous
        ' run survives, including the OrangeRed background.
        Me.TextBoxTextoDescifrado.Clear()
        Me.TextBoxComprobacion.Clear()
        Me.TextBoxComprobacion.BackColor = SystemColors.Window
        Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, String.Empty)

        Dim banErrores As Boolean
        Dim strTextoCifrado As String = String.Empty
        Dim strTextoDescifrado As String = String.Empty


        ' With no encrypted text the facade is never created; the message goes into the output box
        ' and onto the Execute button's error icon.
        If Me.TextBoxTextoCifrado.TextLength < 1 Then
            banErrores = True
            Me.TextBoxTextoDescifrado.Text = "¡¡ PROBLEMILLA !! No hay ningun texto para descifrar"
            Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, "¡¡ PROBLEMILLA !! No hay ningun texto para descifrar")
        End If

        If banErrores = False Then
            Try
                ' A new FacadeDll is built on every run so it uses the current key, IV and
                ' algorithm. Assigning the WithEvents field moves the PorcentajeRealizado handler
                ' to the new instance. If ZEntradaInformacion was never called, reading those
                ' properties throws, and the Catch below reports it.
                Me._objFacadeDll = New FacadeDll(Me.AlgoritmoCifrado, Key, IV)
                strTextoCifrado = Me.TextBoxTextoCifrado.Text
                strTextoDescifrado = Me._objFacadeDll.DescifraTexto(strTextoCifrado)
                Me.TextBoxTextoDescifrado.Text = strTextoDescifrado
            Catch ex As Exception
                Me.TextBoxTextoDescifrado.Text = ex.Message
                Me.ErrorProvider1.SetError(Me.ButtonHacerOperacion, ex.Message)
                banErrores = True
            End Try
        End If

        ' Success is reported only when the input was not empty and decryption raised no
        ' exception.
        If banErrores = False Then
            Me.TextBoxComprobacion.Text = " - Terminado sin problemas"
        Else
            Me.TextBoxComprobacion.Text = "ERROR - El proceso no se ha realizado"
            Me.TextBoxComprobacion.BackColor = Color.OrangeRed
        End If

        banErrores = Nothing
        strTextoCifrado = Nothing
        strTextoDescifrado = Nothing
    End Sub
End Class
