''' <summary>
''' Main window that turns each menu command into a small action: resetting the embedded portada
''' control, closing, toggling always-on-top, opening modal help, about and demo windows, or passing
''' a fixed web address or program launch to Util.Variado.LanzarLink. The handlers keep no fields of
''' their own. The only state they change is the form's TopMost flag, the check mark on the
''' always-visible item, and the child control reset by AccionClearForm. Each modal window is
''' created, shown and disposed inside a single handler, so none outlives the click that opened it.
''' The Herramientas region is a list of reference pages, one fixed address per item.
''' </summary>
Public Class FormMain

#Region "Métodos privados para las acciones"
    'EMPIEZA LA ZONA DE CODIGO DE LAS OPCIONES


    Private Sub AccionTerminar()
        ' Close raises the form's closing events rather than ending the process outright, so any
        ' FormClosing handler can still cancel it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both Nuevo and Borrar formulario route here, so the two entries always reset the form the
    ''' same way.
    ''' </summary>
    Private Sub AccionClearForm()
        ' Clear runs first and ClearKeys second; every reset makes both calls, so a reset from
        ' either menu entry also clears the keys.
        Me.UcPortadaMain1.Clear()
        Me.UcPortadaMain1.ClearKeys()
    End Sub

#End Region

#Region "Menu Principal: CONTROL DE EVENTOS"
    'Menu PRINCIPAL


    Private Sub NuevoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        ' Nuevo has no work of its own; it reuses the clear action.
        AccionClearForm()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        AccionTerminar()
    End Sub


    Private Sub CalculadoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CalculadoraToolStripMenuItem.Click
        ' The Calculadora, Bloc de notas and default-browser items call LanzarLink as plain
        ' statements, so nothing comes back for this form to check or show.
        Util.Variado.LanzarLink.LanzarCalculadora()
    End Sub

    Private Sub BocDeNotasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BocDeNotasToolStripMenuItem.Click
        Util.Variado.LanzarLink.LanzarNotepad()
    End Sub

    Private Sub BorrarFormularioToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BorrarFormularioToolStripMenuItem.Click
        AccionClearForm()
    End Sub
    Private Sub SiempreVisibleToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles SiempreVisibleToolStripMenuItem.Click
        ' The check mark is flipped by hand on each click. TopMost then copies it, so the menu
        ' mark and the window state cannot drift apart.
        SiempreVisibleToolStripMenuItem.Checked = Not SiempreVisibleToolStripMenuItem.Checked
        Me.TopMost = SiempreVisibleToolStripMenuItem.Checked
    End Sub


    Private Sub NavegadorPorDefectoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NavegadorPorDefectoToolStripMenuItem.Click
        Util.Variado.LanzarLink.LanzarNavegadorPorDefecto()
    End Sub

    Private Sub AnaPopovićNavajoMoonToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnaPopovićNavajoMoonToolStripMenuItem.Click
        ' These four music entries differ only in the fixed address they pass to DobleClick. To
        ' add another, copy one handler and change the address.
        Util.Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=ewyvUc29a5I&feature=share")
    End Sub

    Private Sub DarwinDeezDnaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarwinDeezDnaToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=jQNJgVKE9UY&feature=player_embedded")
    End Sub

    Private Sub BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?feature=player_embedded&v=5DGdm-JPoGs")
    End Sub

    Private Sub ReginaSpektorBetterVideoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReginaSpektorBetterVideoToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://www.youtube.com/watch?v=VCokhCqK9rw")
    End Sub
    Private Sub ContenidoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContenidoToolStripMenuItem.Click
        AccionDeMenuAyudaContenidos()
    End Sub
    Private Sub SoporteTécnicoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SoporteTécnicoToolStripMenuItem.Click
        AccionDeMenuAyudaSoporteTecnico()
    End Sub

    ''' <summary>
    ''' Shared because it uses nothing from this form instance. The informational box has one OK
    ''' button as its default, and DefaultDesktopOnly makes it show on the active desktop.
    ''' </summary>
    Private Shared Sub AccionDeMenuAyudaSoporteTecnico()
        ' No owner window is passed, so the box is not parented to this form.
        MessageBox.Show("Pues no... no hay soporte técnico (de momento)", "Información",
               MessageBoxButtons.OK, MessageBoxIcon.Information,
               MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

    End Sub

    Private Shared Sub AccionDeMenuAyudaContenidos()
        ' ShowDialog blocks until the help window closes. A form shown modally is not disposed
        ' when it closes, so the Using block releases it when the call ends.
        Using f As New FormMainAyudaContenido
            f.ShowDialog()
            f.Close()
        End Using
    End Sub
    Private Shared Sub AccionDeMenuAyudaAcercaDe()
        ' This uses the same create, show and dispose pattern as the help window, here for the
        ' about form from Util.Ayuda.
        Using f As New Util.Ayuda.AcercaDE2010
            f.ShowDialog()
            f.Close()
        End Using
    End Sub
    Private Shared Sub AccionDeMenuAyudaInformarDeUnBUGOMejora()
        ' The shared method is called on the AcercaDE2010 type itself, so no about window is
        ' created for this action.
        CifraSimetricaGUI.Util.Ayuda.AcercaDE2010.InformarDeUnBugOMejora()
    End Sub


    Private Sub InfromarDeUnBUGOMejoraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InfromarDeUnBUGOMejoraToolStripMenuItem.Click
        AccionDeMenuAyudaInformarDeUnBUGOMejora()
    End Sub
    Private Sub AcercaDeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        AccionDeMenuAyudaAcercaDe()
    End Sub

    ''' <summary>
    ''' Demo > Primera: the AES window that takes a passphrase, modal like the other windows.
    ''' </summary>
    Private Sub PrimeraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrimeraToolStripMenuItem.Click
        ' A new FormMainTres is built on each click, so anything typed into it is gone when it
        ' closes and is not there the next time it opens.
        Using f As New FormMainTres
            f.ShowDialog()
            f.Close()
        End Using
    End Sub
#End Region

#Region "Menu Herramientas"
    Private Sub CriptografíaSimétricaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptografíaSimétricaToolStripMenuItem.Click
        ' Every handler in this region passes one hard-coded address to DobleClick. Changing a
        ' page means editing only that string.
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptograf%C3%ADa_sim%C3%A9trica")
    End Sub

    Private Sub CriptografíaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptografíaToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptograf%C3%ADa")
    End Sub

    Private Sub ClavecriptografíaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClavecriptografíaToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Clave_(criptograf%C3%ADa)")
    End Sub
    Private Sub DataEncryptionStandardDESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DataEncryptionStandardDESToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Data_Encryption_Standard")
    End Sub

    Private Sub TripleDESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TripleDESToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/3DES")
    End Sub

    Private Sub RC5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RC5ToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/RC5")
    End Sub
    Private Sub AdvancedEncryptionStandardAESToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AdvancedEncryptionStandardAESToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Advanced_Encryption_Standard")
    End Sub

    Private Sub RijndaelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RijndaelToolStripMenuItem.Click
        ' The Rijndael entry passes the same address as the AES entry, so both items open the same
        ' page.
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Advanced_Encryption_Standard")
    End Sub
    Private Sub BlowfishToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BlowfishToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Blowfish")
    End Sub
    Private Sub InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/International_Data_Encryption_Algorithm")
    End Sub

    Private Sub VectorDeInicializaciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VectorDeInicializaciónToolStripMenuItem.Click
        ' Unlike the other accented page names here, this address is written without
        ' percent-encoded accents.
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Vector_de_inicializacion")
    End Sub

    Private Sub CriptoanálisisToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CriptoanálisisToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Criptoan%C3%A1lisis")
    End Sub

    Private Sub HashToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HashToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Hash")
    End Sub
    Private Sub FuncionHashToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FuncionHashToolStripMenuItem.Click
        ' The Hash and Funcion Hash items each pass their own separate address.
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Funcion_Hash")
    End Sub
    Private Sub MD5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MD5ToolStripMenuItem.Click
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/MD5")
    End Sub

    Private Sub SecureHashAlgorithmToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SecureHashAlgorithmToolStripMenuItem.Click
        ' This is the last of the reference links; the region holds no logic beyond these
        ' launches.
        Util.Variado.LanzarLink.DobleClick("http://es.wikipedia.org/wiki/Secure_Hash_Algorithm")
    End Sub

#End Region




End Class
