''' <summary>
''' Shows one of five panels in PanelSalida, chosen by the operation radio buttons (none, encrypt,
''' decrypt) and the source radio buttons (text or files). The panels are created once as fields and
''' swapped in and out rather than rebuilt, so each keeps its contents between switches, and all are
''' disposed together when the form goes. The key control UcKeysSoloClave1 passes its information to
''' the four working panels whenever it changes, and again each time one of them is shown. Clear is
''' the one reset path: it shows the start panel, empties the key and sets the radio buttons back to
''' none and AES. An error while showing a panel falls back to Clear.
''' </summary>
Public Class FormMainTres

    Private Sub RadioButtonOperacionCifra_CheckedChanged(ByVal sender As System.Object, _
                                                         ByVal e As System.EventArgs) _
                                                         Handles RadioButtonOperacionCifra.CheckedChanged

        ' A radio button raises CheckedChanged both when it is checked and when it is unchecked,
        ' so one switch can run EligePanel twice. Each run rebuilds from the current checks, so
        ' the repeat ends on the same panel.
        EligePanel()
    End Sub

    Private Sub RadioButtonOperacionDescifra_CheckedChanged(ByVal sender As System.Object, _
                                                            ByVal e As System.EventArgs) _
                                                            Handles RadioButtonOperacionDescifra.CheckedChanged
        EligePanel()
    End Sub

    Private Sub RadioButtonDondeTexto_CheckedChanged(ByVal sender As System.Object, _
                                                     ByVal e As System.EventArgs) _
                                                     Handles RadioButtonDondeTexto.CheckedChanged
        ' With no operation chosen there is no panel to change, and EligePanel would clear the key.
        If Not Me.RadioButtonOperacionNinguna.Checked Then EligePanel()
    End Sub

    Private Sub RadioButtonDondeFicheros_CheckedChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) _
                                                        Handles RadioButtonDondeFicheros.CheckedChanged
        If Not Me.RadioButtonOperacionNinguna.Checked Then EligePanel()
    End Sub

    Private WithEvents _objUcPortada As New UCPanelInicial
    Private WithEvents _objUcCifraTexto As New UCPanelCifraTexto
    Private WithEvents _objUCDescifraTexto As New UCPanelDescifraTexto
    Private WithEvents _objUcCifraFichero As New UCPanelCifraFichero
    Private WithEvents _objUCDescifraFichero As New UCPanelDescifraFichero

    Private Sub FormMainTres_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Only the panel on show is a child of PanelSalida when this goes; the others go here.
        _objUcPortada.Dispose()
        _objUcCifraTexto.Dispose()
        _objUCDescifraTexto.Dispose()
        _objUcCifraFichero.Dispose()
        _objUCDescifraFichero.Dispose()
    End Sub

    Private Sub UcKeysSoloClave1_PropertyChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.ComponentModel.PropertyChangedEventArgs) _
                                                 Handles UcKeysSoloClave1.PropertyChanged

        ' All four working panels are updated, not just the visible one, so a panel shown later
        ' already holds the current key.
        _objUcCifraTexto.ZEntradaInformacion(UcKeysSoloClave1.ZComunicacionInformacion())
        _objUCDescifraTexto.ZEntradaInformacion(UcKeysSoloClave1.ZComunicacionInformacion())
        _objUcCifraFichero.ZEntradaInformacion(UcKeysSoloClave1.ZComunicacionInformacion())
        _objUCDescifraFichero.ZEntradaInformacion(UcKeysSoloClave1.ZComunicacionInformacion())

    End Sub

    Private Sub EligePanel()
        ' Choosing "none" resets the whole form, key included, not just the panel.
        If Me.RadioButtonOperacionNinguna.Checked = True Then

            Me.Clear()
        End If

        If Me.RadioButtonOperacionCifra.Checked = True Then
            ' Only the Ficheros button is read; if it is unchecked the text panel is used. For
            ' example, Cifra plus Texto gives AccionCifraTexto.
            Select Case Me.RadioButtonDondeFicheros.Checked
                Case True
                    Me.AccionCifraFichero()
                Case False
                    Me.AccionCifraTexto()
            End Select
        End If

        If Me.RadioButtonOperacionDescifra.Checked = True Then
            Select Case Me.RadioButtonDondeFicheros.Checked
                Case True
                    Me.AccionDescifraFichero()
                Case False
                    Me.AccionDescifraTexto()
            End Select
        End If

        ' If no operation button is checked at all, the form is reset just as for "none".
        If Me.RadioButtonOperacionNinguna.Checked = False AndAlso _
           Me.RadioButtonOperacionCifra.Checked = False AndAlso _
           Me.RadioButtonOperacionDescifra.Checked = False Then

            Me.Clear()

        End If
    End Sub

    Private Sub AccionCifraTexto()
        Try
            ' Clearing the collection only detaches the previous panel; its field still holds it,
            ' so it can be shown again with its state intact.
            Me.PanelSalida.Controls.Clear()
            Me._objUcCifraTexto.Dock = System.Windows.Forms.DockStyle.Fill
            Me._objUcCifraTexto.Location = New System.Drawing.Point(0, 0)
            Me._objUcCifraTexto.Name = "UCPanelCifraTexto"
            Me.PanelSalida.Controls.Add(Me._objUcCifraTexto)
            ' The key is pushed again on display, so the panel never shows a key older than the
            ' key control's.
            Me._objUcCifraTexto.ZEntradaInformacion(Me.UcKeysSoloClave1.ZComunicacionInformacion())
        Catch ex As Exception
            ' Clear must run before the message is written, because Clear writes an empty string
            ' to the start panel's verbose area and would wipe it.
            Me.Clear()
            Me._objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub

    Private Sub AccionDescifraTexto()
        Try
            ' Same steps as AccionCifraTexto, for the decrypt-text panel.
            Me.PanelSalida.Controls.Clear()
            Me._objUCDescifraTexto.Dock = System.Windows.Forms.DockStyle.Fill
            Me._objUCDescifraTexto.Location = New System.Drawing.Point(0, 0)
            Me._objUCDescifraTexto.Name = "UCPanelDescifraTexto"
            Me.PanelSalida.Controls.Add(Me._objUCDescifraTexto)
            Me._objUCDescifraTexto.ZEntradaInformacion(Me.UcKeysSoloClave1.ZComunicacionInformacion())
        Catch ex As Exception
            Me.Clear()
            Me._objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub

    Private Sub AccionCifraFichero()
        Try
            ' Same steps as AccionCifraTexto, for the encrypt-file panel.
            Me.PanelSalida.Controls.Clear()
            Me._objUcCifraFichero.Dock = System.Windows.Forms.DockStyle.Fill
            Me._objUcCifraFichero.Location = New System.Drawing.Point(0, 0)
            Me._objUcCifraFichero.Name = "UCPanelCifraFichero"
            Me.PanelSalida.Controls.Add(Me._objUcCifraFichero)
            Me._objUcCifraFichero.ZEntradaInformacion(Me.UcKeysSoloClave1.ZComunicacionInformacion())
        Catch ex As Exception
            Me.Clear()
            Me._objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub

    Private Sub AccionDescifraFichero()
        Try
            ' Same steps as AccionCifraTexto, for the decrypt-file panel.
            Me.PanelSalida.Controls.Clear()
            Me._objUCDescifraFichero.Dock = System.Windows.Forms.DockStyle.Fill
            Me._objUCDescifraFichero.Location = New System.Drawing.Point(0, 0)
            Me._objUCDescifraFichero.Name = "UCPanelDescifraFichero"
            Me.PanelSalida.Controls.Add(Me._objUCDescifraFichero)
            Me._objUCDescifraFichero.ZEntradaInformacion(Me.UcKeysSoloClave1.ZComunicacionInformacion())
        Catch ex As Exception
            Me.Clear()
            Me._objUcPortada.ZEscribeEnVerbose(ex.Message)
        End Try

    End Sub

    Private Sub Clear()

        Me.PanelSalida.Controls.Clear()

        Me._objUcPortada.Dock = System.Windows.Forms.DockStyle.Fill
        Me._objUcPortada.Location = New System.Drawing.Point(0, 0)
        Me._objUcPortada.Name = "UCPanelInicial"

        ' The start panel's verbose text is blanked before it is shown; the Accion methods write
        ' any error message after this.
        Me._objUcPortada.ZEscribeEnVerbose(String.Empty)

        Me.PanelSalida.Controls.Add(Me._objUcPortada)

        ' Resetting empties the key, so callers that need to keep a key must set it again after
        ' calling Clear.
        Me.UcKeysSoloClave1.Clear()

        Me.RadioButtonOperacionNinguna.Checked = True

        Me.RadioButtonCifraAes.Checked = True
    End Sub

    ''' <summary>
    ''' Base-class hook for clearing the form; it takes the same reset path as the local Clear.
    ''' </summary>
    Protected Overrides Sub AccionClearForm()
        Me.Clear()

    End Sub

    Private Sub RadioButtonCifraCambiar_CheckedChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles RadioButtonCifraCambiar.CheckedChanged
        ' The event also fires when this button is unchecked, so the other form opens only on the
        ' transition to checked.
        If Me.RadioButtonCifraCambiar.Checked = True Then
            Me.AccionCambiarFormCifrado()

        End If
    End Sub

    Private Sub AccionCambiarFormCifrado()
        Using f As New FormMainDos
            ' This form is hidden while FormMainDos runs modally, so only one of the two is on
            ' screen.
            Me.Visible = False

            ' The key and algorithm are copied only when a key exists, so an empty key never
            ' overwrites what the other form starts with.
            If Me.UcKeysSoloClave1.Key.Length > 0 Then
                f.UcKeysCadenaSimple1.Key = Me.UcKeysSoloClave1.Key
                f.UcKeysCadenaSimple1.AlgoritmoCifrado = Me.UcKeysSoloClave1.AlgoritmoCifrado

            End If

            f.ShowDialog()

            ' Clear runs before the key is taken back, because Clear empties the key control and
            ' would otherwise discard it.
            Me.Clear()

            ' The other form's key is read inside the Using block, while f is not yet disposed.
            Me.UcKeysSoloClave1.Key = f.UcKeysCadenaSimple1.Key
        End Using

        ' The form is shown again only after the Using block has disposed FormMainDos.
        Me.Visible = True
    End Sub

    Private Sub ButtonTerminar_Click(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles ButtonTerminar.Click
        Me.Close()
    End Sub

End Class
