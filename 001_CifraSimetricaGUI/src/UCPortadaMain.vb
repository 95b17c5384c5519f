' Shows a key editor beside an output area, PanelSalida, into which one of five panels owned by
' this control is swapped at a time. Each operation button clears PanelSalida, docks its panel to
' fill it, and then passes that panel the value of UcKeysHexadecimal1.ZComunicacionInformacion
' through ZEntradaInformacion. If any step throws, Clear puts back the initial panel and the
' exception message is written into its verbose box. The same five panel instances are reused on
' every switch and disposed together with this control.
Option Explicit On
Option Strict On

Public Class UCPortadaMain

    ''' <summary>
    ''' The initial panel is what Clear shows, and it is also where every button handler writes its
    ''' error message.
    ''' </summary>
    Private WithEvents _objUcPortada As New UCPanelInicial

    Private WithEvents _objUcCifraTexto As New UCPanelCifraTexto
    Private WithEvents _objUCDescifraTexto As New UCPanelDescifraTexto

    Private WithEvents _objUcCifraFichero As New UCPanelCifraFichero
    Private WithEvents _objUCDescifraFichero As New UCPanelDescifraFichero

    Private Sub UCPortadaMain_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Only the panel on show is a child of PanelSalida when this goes; the others go here.
        _objUcPortada.Dispose()
        _objUcCifraTexto.Dispose()
        _objUCDescifraTexto.Dispose()
        _objUcCifraFichero.Dispose()
        _objUCDescifraFichero.Dispose()
    End Sub


    Private Sub ButtonCifraTexto_Click(sender As Object, e As EventArgs) Handles ButtonCifraTexto.Click

        Try
            ' Controls.Clear only detaches the previous panel without disposing it, so it can be
            ' shown again later.
            PanelSalida.Controls.Clear()
            _objUcCifraTexto.Dock = DockStyle.Fill
            _objUcCifraTexto.Location = New Point(0, 0)
            _objUcCifraTexto.Name = "UCPanelCifraTexto"
            PanelSalida.Controls.Add(_objUcCifraTexto)


            ' The keys are read only after the panel is on screen, so a failure in reading them or
            ' in ZEntradaInformacion still ends in the catch, which swaps the panel back out.
            _objUcCifraTexto.ZEntradaInformacion(Me.UcKeysHexadecimal1.ZComunicacionInformacion)

        Catch ex As Exception
            ' Clear empties the verbose text, so the message has to be written after it or it
            ' would be wiped.
            Me.Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub

    Private Sub ButtonDescifraTexto_Click(sender As Object, e As EventArgs) Handles ButtonDescifraTexto.Click
        Try
            PanelSalida.Controls.Clear()
            _objUCDescifraTexto.Dock = DockStyle.Fill
            _objUCDescifraTexto.Location = New Point(0, 0)
            _objUCDescifraTexto.Name = "UCPanelDescifraTexto"
            PanelSalida.Controls.Add(_objUCDescifraTexto)

            _objUCDescifraTexto.ZEntradaInformacion(Me.UcKeysHexadecimal1.ZComunicacionInformacion)

        Catch ex As Exception
            Me.Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub

    Private Sub ButtonCifraFichero_Click(sender As Object, e As EventArgs) Handles ButtonCifraFichero.Click
        Try
            PanelSalida.Controls.Clear()
            _objUcCifraFichero.Dock = DockStyle.Fill
            _objUcCifraFichero.Location = New Point(0, 0)
            _objUcCifraFichero.Name = "UCPanelCifraFichero"
            PanelSalida.Controls.Add(_objUcCifraFichero)
            _objUcCifraFichero.ZEntradaInformacion(Me.UcKeysHexadecimal1.ZComunicacionInformacion)
        Catch ex As Exception
            Me.Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub

    Private Sub ButtonDescifraFichero_Click(sender As Object, e As EventArgs) Handles ButtonDescifraFichero.Click
        Try
            PanelSalida.Controls.Clear()
            _objUCDescifraFichero.Dock = DockStyle.Fill
            _objUCDescifraFichero.Location = New Point(0, 0)
            _objUCDescifraFichero.Name = "UCPanelDescifraFichero"
            PanelSalida.Controls.Add(_objUCDescifraFichero)

            _objUCDescifraFichero.ZEntradaInformacion(Me.UcKeysHexadecimal1.ZComunicacionInformacion)

        Catch ex As Exception
            Me.Clear()
            _objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try
    End Sub

    Private Sub ButtonBorrar_Click(sender As Object, e As EventArgs) Handles ButtonBorrar.Click
        Me.Clear()
    End Sub

    ''' <summary>
    ''' Returns the output area to the initial panel with empty verbose text; the keys are not
    ''' touched, and ClearKeys resets them separately.
    ''' </summary>
    Public Sub Clear()
        PanelSalida.Controls.Clear()
        _objUcPortada.Dock = DockStyle.Fill
        _objUcPortada.Location = New Point(0, 0)
        _objUcPortada.Name = "UCPanelInicial"

        _objUcPortada.ZEscribeEnVerbose(String.Empty)
        PanelSalida.Controls.Add(_objUcPortada)
    End Sub

    Public Sub ClearKeys()
        Me.UcKeysHexadecimal1.Clear()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Clear()
    End Sub
End Class
