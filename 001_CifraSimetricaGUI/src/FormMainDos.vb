Public Class FormMainDos


    Private Sub RadioButtonOperacionNinguna_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOperacionNinguna.CheckedChanged

    End Sub
    'Filosofía - utiliza un solo panel que incluye el altoritmo que lleva el botón.
    'Tres elección No hacer nada - Cifrar - Descifro.
    'EL listado seleccionado da igual, salvo que no vale ninguno.


    Private Sub RadioButtonOperacionCifra_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOperacionCifra.CheckedChanged
        EligePanel()
    End Sub

    Private Sub RadioButtonOperacionDescifra_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonOperacionDescifra.CheckedChanged
        EligePanel()
    End Sub

    Private Sub RadioButtonDondeTexto_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDondeTexto.CheckedChanged
        EligePanel()
    End Sub

    Private Sub RadioButtonDondeFicheros_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonDondeFicheros.CheckedChanged
        EligePanel()
    End Sub



    'Visibles en las diferentes operaciones.

    Private WithEvents _objUcPortada As New UCPanelInicial
    Private WithEvents _objUcCifraTexto As New UCPanelCifraTexto
    Private WithEvents _objUCDescifraTexto As New UCPanelDescifraTexto
    Private WithEvents _objUcCifraFichero As New UCPanelCifraFichero
    Private WithEvents _objUCDescifraFichero As New UCPanelDescifraFichero

    Private Sub FormMainDos_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Only the panel on show is a child of PanelSalida when this goes; the others go here.
        _objUcPortada.Dispose()
        _objUcCifraTexto.Dispose()
        _objUCDescifraTexto.Dispose()
        _objUcCifraFichero.Dispose()
        _objUCDescifraFichero.Dispose()
    End Sub


    Private Sub EligePanel()
        If RadioButtonOperacionNinguna.Checked Then Clear()
        If RadioButtonOperacionCifra.Checked Then
            Select Case RadioButtonDondeFicheros.Checked
                Case True : AccionCifraFichero()
                Case Else : AccionCifraTexto()
            End Select
        End If
        If RadioButtonOperacionDescifra.Checked Then
            Select Case RadioButtonDondeFicheros.Checked
                Case True : AccionDescifraFichero()
                Case Else : AccionDescifraTexto()
            End Select
        End If
        If (Not RadioButtonOperacionNinguna.Checked AndAlso Not RadioButtonOperacionCifra.Checked AndAlso Not RadioButtonOperacionDescifra.Checked) Then Clear()
    End Sub
    Private Sub AccionCifraTexto()
        Try
            'Controles Sobre los que se Actua de forma declarativa
            PanelSalida.Controls.Clear()
            '
            'Controles a Instancia
            _objUcCifraTexto.Dock = System.Windows.Forms.DockStyle.Fill
            _objUcCifraTexto.Location = New System.Drawing.Point(0, 0)
            _objUcCifraTexto.Name = "UCPanelCifraTexto"
            PanelSalida.Controls.Add(_objUcCifraTexto)
            _objUcCifraTexto.ZEntradaInformacion(UcKeysCadenaSimple1.ZComunicacionInformacion())
        Catch ex As Exception
            Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub
    Private Sub AccionDescifraTexto()
        Try
            'Controles Sobre los que se Actua de forma declarativa
            PanelSalida.Controls.Clear()
            '
            'Controles a Instancia
            _objUCDescifraTexto.Dock = System.Windows.Forms.DockStyle.Fill
            _objUCDescifraTexto.Location = New System.Drawing.Point(0, 0)
            _objUCDescifraTexto.Name = "UCPanelDescifraTexto"
            PanelSalida.Controls.Add(_objUCDescifraTexto)
            _objUCDescifraTexto.ZEntradaInformacion(UcKeysCadenaSimple1.ZComunicacionInformacion())
        Catch ex As Exception
            Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub
    Private Sub AccionCifraFichero()
        Try
            'Controles Sobre los que se Actua de forma declarativa
            PanelSalida.Controls.Clear()
            '
            'Controles a Instancia
            _objUcCifraFichero.Dock = System.Windows.Forms.DockStyle.Fill
            _objUcCifraFichero.Location = New System.Drawing.Point(0, 0)
            _objUcCifraFichero.Name = "UCPanelCifraFichero"
            PanelSalida.Controls.Add(_objUcCifraFichero)
            _objUcCifraFichero.ZEntradaInformacion(UcKeysCadenaSimple1.ZComunicacionInformacion())
        Catch ex As Exception
            Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub
    Private Sub AccionDescifraFichero()
        Try
            'Controles Sobre los que se Actua de forma declarativa
            PanelSalida.Controls.Clear()
            '
            'Controles a Instancia
            _objUCDescifraFichero.Dock = System.Windows.Forms.DockStyle.Fill
            _objUCDescifraFichero.Location = New System.Drawing.Point(0, 0)
            _objUCDescifraFichero.Name = "UCPanelDescifraFichero"
            PanelSalida.Controls.Add(_objUCDescifraFichero)
            _objUCDescifraFichero.ZEntradaInformacion(UcKeysCadenaSimple1.ZComunicacionInformacion())
        Catch ex As Exception
            Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub

    Private Sub Clear()
        'Controles Sobre los que se Actua de forma declarativa
        PanelSalida.Controls.Clear()
        '
        'Controles a Instancia
        _objUcPortada.Dock = System.Windows.Forms.DockStyle.Fill
        _objUcPortada.Location = New System.Drawing.Point(0, 0)
        _objUcPortada.Name = "UCPanelInicial"
        'Propiedades Sin Resetear
        _objUcPortada.ZEscribeEnVerbose(String.Empty)
        '
        PanelSalida.Controls.Add(_objUcPortada)
        UcKeysCadenaSimple1.Clear()
        RadioButtonOperacionNinguna.Checked = True
    End Sub

    Protected Overrides Sub AccionClearForm()
        Clear()
    End Sub

    Private Sub ButtonTerminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTerminar.Click
        Me.Close()
    End Sub


End Class
