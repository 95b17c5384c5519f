' Base window for the application. When it loads, it restores its position, size and always-on-top
' state from user settings, and when it closes, it writes them back. It also wires the shared menu
' bar. Most menu items either pass a fixed web address or a program launch to LanzarLink, or open
' a modal help or about dialog. The check state of the always-on-top menu item is the state shared
' by the toggle handler, the load step and the save step. Derived forms can override
' AccionClearForm, which both the new-file item and the clear-form item call.
Imports CifraSimetricaGUI.Util.Variado
Imports CifraSimetricaGUI.Util.Ayuda

Public Class FormBase


#Region " Metodos Comunes"
    ''' <summary>
    ''' Restores the saved window placement. Form_Load calls it, so it runs before the form is first
    ''' shown. A stored Left of zero or less skips everything, so Top, size and TopMost keep their
    ''' designer values. As a result, a window saved at Left 0, or at a negative Left, comes back at
    ''' its designer position.
    ''' </summary>
    Protected Sub CargaDatosDeSettings()
        Try
            If My.Settings.FormBase_Left > 0 Then
                Me.Left = My.Settings.FormBase_Left
                Me.Top = My.Settings.FormBase_Top
                ' Size is applied only when both values are positive. For example, a saved 800 by
                ' 0 keeps the designer size, while the position saved above is still applied.
                If My.Settings.FormBase_Width > 0 AndAlso My.Settings.FormBase_Height > 0 Then
                    Me.Width = My.Settings.FormBase_Width
                    Me.Height = My.Settings.FormBase_Height
                End If
                ' The menu check is set first and TopMost is copied from it, so the check box and
                ' the window state agree. The save step later reads this same check box back.
                Me.SiempreVisibleToolStripMenuItem.Checked = My.Settings.FormBase_TopMost
                Me.TopMost = Me.SiempreVisibleToolStripMenuItem.Checked
            End If
        Catch configExc As Configuration.ConfigurationException
            ' A configuration read failure is only logged as a warning. The form keeps whatever
            ' values were applied before the failure, and loading continues.
            My.Application.Log.WriteException(configExc, TraceEventType.Warning, "Ocurrio durante el proceso de Lectura de datos de 'Settings' ")
        Catch exc As Exception
            ' Every other exception propagates unchanged; a bare Throw keeps the original stack
            ' trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Guarda Historico de los datos en settings
    ''' </summary>
    Protected Sub GuardaDatosEnSettings()

        ' Stores the four bounds and the always-on-top check, then persists them. Form_FormClosing
        ' calls it, so each close records the last placement, whether it comes from the Salir item
        ' or from the window's own close box.
        Try

            ' When the window is minimized or maximized, its bounds do not describe its normal
            ' placement and size, so RestoreBounds is used.
            If Me.WindowState <> FormWindowState.Normal Then
                My.Settings.FormBase_Left = Me.RestoreBounds.Left
                My.Settings.FormBase_Top = Me.RestoreBounds.Top
                My.Settings.FormBase_Width = Me.RestoreBounds.Width
                My.Settings.FormBase_Height = Me.RestoreBounds.Height
            Else
                My.Settings.FormBase_Left = Me.Left
                My.Settings.FormBase_Top = Me.Top
                My.Settings.FormBase_Width = Me.Width
                My.Settings.FormBase_Height = Me.Height
            End If
            ' TopMost is taken from the menu check rather than from Me.TopMost. The two are kept
            ' equal by the load step and the toggle handler.
            My.Settings.FormBase_TopMost = SiempreVisibleToolStripMenuItem.Checked
            ' Without Save the new values would stay in memory only and be lost when the process
            ' ends.
            My.Settings.Save()

        Catch configExc As Configuration.ConfigurationException
            ' Write failures are logged as warnings, so closing continues even when the settings
            ' cannot be stored.
            My.Application.Log.WriteException(configExc, TraceEventType.Warning, "Ocurrio durante el porceso de guardado de datos en 'Settings' ")
        Catch exc As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "Form"
    ''' <summary>
    ''' Settings are applied at Load, before the form becomes visible, so the window appears
    ''' directly at its saved place.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargaDatosDeSettings()
    End Sub

    ''' <summary>
    ''' Saving at FormClosing, while the window still exists, lets the save step read the live
    ''' bounds and RestoreBounds.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        GuardaDatosEnSettings()
    End Sub
#End Region


#Region "Cabecera del Form"
#Region "Menu Ficheros.."
    ''' <summary>
    ''' Menu Archivo - Nuevo
    ''' </summary>
    Private Sub NuevoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        ' Same action as the clear-form item under Herramientas. What actually happens depends on
        ' the override in the derived form.
        AccionClearForm()
    End Sub

    ''' <summary>
    ''' Menu Archivo - Salir
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        ' Salir routes through AccionTerminar instead of ending the process, so the normal close
        ' sequence and the settings save still run.
        AccionTerminar()
    End Sub

    ''' <summary>
    ''' Accion Terminar Aplicacion
    ''' </summary>
    Private Sub AccionTerminar()
        ' Close raises FormClosing, which is where the placement is saved.
        Me.Close()
    End Sub

    ''' <summary>
    '''  Accion Limpiar Campos del Formulario
    ''' </summary>
    Protected Overridable Sub AccionClearForm()
        ' Used whenever a derived form does not override this method. DefaultDesktopOnly shows the
        ' box on the active desktop.
        MessageBox.Show("Esta operación no se ha implementado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Sub
#End Region

#Region "Menu Herramientas"
    Private Sub CalculadoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CalculadoraToolStripMenuItem.Click
        ' The launch itself lives in LanzarLink; these tool handlers only forward the click.
        LanzarLink.LanzarCalculadora()
    End Sub

    Private Sub BocDeNotasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BocDeNotasToolStripMenuItem.Click
        LanzarLink.LanzarNotepad()
    End Sub


    ''' <summary>
    ''' Second entry point to the same overridable clear action that Nuevo uses.
    ''' </summary>
    Private Sub BorrarFormularioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BorrarFormularioToolStripMenuItem.Click
        AccionClearForm()
    End Sub

#End Region

#Region "VENTANA"
    Private Sub SiempreVisibleToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles SiempreVisibleToolStripMenuItem.Click
        ' Flips the check by hand and mirrors it into TopMost, so the next save stores the new
        ' value.
        SiempreVisibleToolStripMenuItem.Checked = Not SiempreVisibleToolStripMenuItem.Checked
        Me.TopMost = SiempreVisibleToolStripMenuItem.Checked
    End Sub
#End Region

#Region "Menu Lanzamiento de Navegador por defecto"
    Private Sub NavegadorPorDefectoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NavegadorPorDefectoToolStripMenuItem.Click
        LanzarLink.LanzarNavegadorPorDefecto()
    End Sub
#End Region

#Region "Demo Musica Youtube"
    ''' <summary>
    ''' Each item in this region passes one fixed video address to LanzarLink.DobleClick.
    ''' </summary>
    Private Sub AnaPopovićNavajoMoonToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnaPopovićNavajoMoonToolStripMenuItem.Click
        LanzarLink.DobleClick("http://www.youtube.com/watch?v=ewyvUc29a5I&feature=share")
    End Sub

    Private Sub DarwinDeezDnaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarwinDeezDnaToolStripMenuItem.Click
        LanzarLink.DobleClick("http://www.youtube.com/watch?v=jQNJgVKE9UY&feature=player_embedded")
    End Sub

    Private Sub BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem.Click
        LanzarLink.DobleClick("http://www.youtube.com/watch?feature=player_embedded&v=5DGdm-JPoGs")
    End Sub

    Private Sub ReginaSpektorBetterVideoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReginaSpektorBetterVideoToolStripMenuItem.Click
        LanzarLink.DobleClick("http://www.youtube.com/watch?v=VCokhCqK9rw")
    End Sub
#End Region

#Region "Menu Ayuda"
    Private Sub ContenidoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContenidoToolStripMenuItem.Click
        ' The help handlers below delegate to shared methods, none of which read or change this
        ' form's fields.
        AccionDeMenuAyudaContenidos()
    End Sub

    Private Sub SoporteTécnicoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SoporteTécnicoToolStripMenuItem.Click
        AccionDeMenuAyudaSoporteTecnico()
    End Sub

    Private Sub InfromarDeUnBUGOMejoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InfromarDeUnBUGOMejoraToolStripMenuItem.Click
        AccionDeMenuAyudaInformarDeUnBUGOMejora()
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        AccionDeMenuAyudaAcercaDe()
    End Sub

#Region "Bajo Nivel:  Ayuda"
    ''' <summary>
    ''' Shows a fixed message and returns.
    ''' </summary>
    Private Shared Sub AccionDeMenuAyudaSoporteTecnico()
        MessageBox.Show("Pues no... no hay soporte técnico (de momento)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Sub

    ''' <summary>
    ''' Lanza el Form que gestiona la ayuda de contenidos
    ''' </summary>
    Private Shared Sub AccionDeMenuAyudaContenidos()
        ' Using disposes the dialog once ShowDialog returns. The Close call acts on a modal form
        ' that is already hidden.
        Using formContenido As New FormMainAyudaContenido
            formContenido.ShowDialog()
            formContenido.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Lanza el formulario de ayuda Acerca de..
    ''' </summary>
    Private Shared Sub AccionDeMenuAyudaAcercaDe()
        ' Same modal pattern as the contents dialog: show, close, then dispose at the end of the
        ' Using block.
        Using ad As New AcercaDE2010
            ad.ShowDialog()
            ad.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Lanza la clase que gestiona el formulario de informar de un BUG o MEJORA
    ''' </summary>
    Private Shared Sub AccionDeMenuAyudaInformarDeUnBUGOMejora()
        ' Calls a shared member of AcercaDE2010 directly, without creating an instance of that
        ' form here.
        AcercaDE2010.InformarDeUnBugOMejora()
    End Sub
#End Region

#Region "CRIPTOGRAFIA WIKIPDIA"
    ''' <summary>
    ''' Each item in this region opens a fixed Spanish Wikipedia article through
    ''' LanzarLink.DobleClick.
    ''' </summary>
    Private Sub CriptografíaSimétricaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptografíaSimétricaToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptograf%C3%ADa_sim%C3%A9trica")
    End Sub

    Private Sub CriptografíaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptografíaToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptograf%C3%ADa")
    End Sub

    Private Sub ClavecriptografíaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClavecriptografíaToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Clave_(criptograf%C3%ADa)")
    End Sub

    Private Sub DataEncryptionStandardDESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DataEncryptionStandardDESToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Data_Encryption_Standard")
    End Sub

    Private Sub TripleDESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TripleDESToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/3DES")
    End Sub

    Private Sub RC5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RC5ToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/RC5")
    End Sub

    Private Sub AdvancedEncryptionStandardAESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdvancedEncryptionStandardAESToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Advanced_Encryption_Standard")
    End Sub

    Private Sub RijndaelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RijndaelToolStripMenuItem.Click
        ' Opens the same article as the AES item.
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Advanced_Encryption_Standard")
    End Sub

    Private Sub BlowfishToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BlowfishToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Blowfish")
    End Sub

    Private Sub InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/International_Data_Encryption_Algorithm")
    End Sub

    Private Sub VectorDeInicializaciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VectorDeInicializaciónToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Vector_de_inicializacion")
    End Sub


    Private Sub CriptoanálisisToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptoanálisisToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptoan%C3%A1lisis")
    End Sub


    Private Sub HashToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles HashToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Hash")
    End Sub

    Private Sub FuncionHashToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FuncionHashToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Funcion_Hash")
    End Sub

    Private Sub MD5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MD5ToolStripMenuItem.Click
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/MD5")
    End Sub

    Private Sub SecureHashAlgorithmToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SecureHashAlgorithmToolStripMenuItem.Click
        ' Adding another topic takes a new menu item plus a handler of this same shape.
        LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Secure_Hash_Algorithm")
    End Sub
#End Region

#End Region

#End Region


End Class
