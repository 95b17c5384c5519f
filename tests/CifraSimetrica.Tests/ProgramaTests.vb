Imports System.IO
Imports System.Windows.Forms
Imports CifraSimetricaGUI
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window's jobs, driven through the controls as FormMain joins them.
''' </summary>
Public Class ProgramaTests

    Private Const TEXTO As String = "Texto en claro: ñandú, 1234567890"

    ''' <summary>
    ''' Searches every nested control. Single throws when nothing or more than one control matches,
    ''' so a renamed or duplicated control fails the test immediately.
    ''' </summary>
    Friend Shared Function Buscar(raiz As Control, nombre As String) As Control
        Return raiz.Controls.Find(nombre, True).Single()
    End Function

    ''' <summary>
    ''' PerformClick runs the click handler synchronously, so its effects are visible on the next
    ''' line.
    ''' </summary>
    Friend Shared Sub Pulsar(raiz As Control, nombre As String)
        CType(Buscar(raiz, nombre), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the dialogs that open next (Mono's own), in turn: a button's text, or a path for a
    ''' file dialog's name box and its Save button. Once these run out, every dialog is cancelled.
    ''' </summary>
    Friend Shared Function Responder(ParamArray respuestas As String()) As Timer
        ' Answers are used first in, first out, one for each new dialog.
        Dim pendientes As New Queue(Of String)(respuestas)
        ' Remembers the dialog answered last, so a dialog still open on the next tick is not
        ' answered twice.
        Dim respondido As Form = Nothing
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   ' Takes the newest open form whose type name marks it as a file
                                   ' dialog or a message box.
                                   Dim dialogo = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = "DialogForm" OrElse f.GetType().Name = "MessageBoxForm")
                                   If dialogo Is Nothing OrElse dialogo Is respondido Then Return
                                   respondido = dialogo
                                   ' Once the list is used up, every further dialog is cancelled.
                                   Dim respuesta = If(pendientes.Count > 0, pendientes.Dequeue(), "Cancel")
                                   ' An answer starting with "/" is a path: it goes into the
                                   ' editable name combo, and then Save is clicked.
                                   If respuesta.StartsWith("/") Then
                                       dialogo.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = respuesta
                                       respuesta = "Save"
                                   End If
                                   ' First throws if no button has that text, which fails the test
                                   ' from inside the timer.
                                   dialogo.Controls.OfType(Of Button)().First(Function(b) b.Text = respuesta).PerformClick()
                               End Sub
        reloj.Start()
        ' Returned so that callers end it with Using, which stops further answers when the block
        ' closes.
        Return reloj
    End Function

    ''' <summary>
    ''' FormMain shown, with AES chosen and a random key and IV made in the key panel.
    ''' </summary>
    Private Shared Function FormMainConClaves() As Control
        Dim form As New FormMain()
        ' The form is shown so that its controls exist and respond to clicks.
        form.Show()
        Dim portada = Buscar(form, "UcPortadaMain1")
        Dim claves = Buscar(portada, "UcKeysHexadecimal1")
        ' AES is chosen before generating, so the random key and IV have sizes that AES accepts.
        CType(Buscar(claves, "ComboBoxCifra"), ComboBox).SelectedItem = "Aes"
        Pulsar(claves, "ButtonGenerarKeyAleatoria")
        Pulsar(claves, "ButtonGenerarIVAleatorio")
        Return portada
    End Function

    <Fact>
    Public Sub CifraUnTextoYLoDescifra()
        Dim portada = FormMainConClaves()
        Try
            ' Clicking the front-page button puts the panel in place. Without it, the Buscar call
            ' that follows would find nothing.
            Pulsar(portada, "ButtonCifraTexto")
            Dim cifra = Buscar(portada, "UCPanelCifraTexto")
            Buscar(cifra, "TextBoxTextoEnClaro").Text = TEXTO
            ' With this box checked, the panel decrypts its own result, and on success the check
            ' box shows " - Terminado sin problemas".
            CType(Buscar(cifra, "CheckBoxComprobarDescifrado"), CheckBox).Checked = True
            Pulsar(cifra, "ButtonHacerOperacion")
            Dim cifrado = Buscar(cifra, "TextBoxTextoCifrado").Text
            Assert.Equal(" - Terminado sin problemas", Buscar(cifra, "TextBoxComprobacion").Text)
            ' A save that fails keeps the text the user typed.
            Using Responder("/proc/no_se_puede_escribir.txt")
                Pulsar(cifra, "ButtonSave")
            End Using
            Assert.Equal("Problemas al guardar el texto.", Buscar(cifra, "TextBoxComprobacion").Text)
            Assert.Equal(TEXTO, Buscar(cifra, "TextBoxTextoEnClaro").Text)

            Pulsar(portada, "ButtonDescifraTexto")
            Dim descifra = Buscar(portada, "UCPanelDescifraTexto")
            Buscar(descifra, "TextBoxTextoCifrado").Text = cifrado
            Pulsar(descifra, "ButtonHacerOperacion")
            Assert.Equal(TEXTO, Buscar(descifra, "TextBoxTextoDescifrado").Text)
            Using Responder("/proc/no_se_puede_escribir.txt")
                Pulsar(descifra, "ButtonSave")
            End Using
            Assert.Equal("Problemas al guardar el texto.", Buscar(descifra, "TextBoxComprobacion").Text)
            ' The decryption panel behaves the same way: after a failed save, the cipher text it
            ' was given is still there.
            Assert.Equal(cifrado, Buscar(descifra, "TextBoxTextoCifrado").Text)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub CifraUnFicheroYLoDescifra()
        Dim carpeta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Dim portada = FormMainConClaves()
        Try
            Dim claro = Path.Combine(carpeta.FullName, "informe.txt")
            File.WriteAllText(claro, TEXTO)

            Pulsar(portada, "ButtonCifraFichero")
            Dim cifra = Buscar(portada, "UCPanelCifraFichero")
            Buscar(cifra, "UcEscogeNombreFicheroClaro").Text = claro
            ' Moving focus to the cipher name box fills in a suggested name. For "informe.txt" the
            ' suggestion is "informe__txt__.cifrada": the extension is wrapped in underscores and
            ' ".cifrada" is added.
            Buscar(cifra, "UcEscogeNombreFicheroCifrado").Focus()
            Dim cifrado = Buscar(cifra, "UcEscogeNombreFicheroCifrado").Text
            Assert.Equal(Path.Combine(carpeta.FullName, "informe__txt__.cifrada"), cifrado)
            Pulsar(cifra, "ButtonHacerOperacion")
            Assert.Equal(" - Terminado sin problemas", Buscar(cifra, "TextBoxComprobacion").Text)

            Pulsar(portada, "ButtonDescifraFichero")
            Dim descifra = Buscar(portada, "UCPanelDescifraFichero")
            Buscar(descifra, "UcEscogeNombreFicheroCifrado").Text = cifrado
            Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Focus()
            ' Focusing the output box suggests the decrypted name in the same way. The file
            ' written there must hold the original text.
            Dim descifrado = Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Text
            Pulsar(descifra, "ButtonHacerOperacion")
            Assert.Equal(TEXTO, File.ReadAllText(descifrado))

            ' A name with a run of underscores, as "informe_.txt" gets, still has a suggestion.
            Buscar(descifra, "UcEscogeNombreFicheroCifrado").Text = Path.Combine(carpeta.FullName, "informe___txt__.cifrada")
            ' Clearing the output box, then moving focus through the input and output boxes, makes
            ' the panel suggest a name again from the new input.
            Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Text = String.Empty
            Buscar(descifra, "UcEscogeNombreFicheroCifrado").Focus()
            Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Focus()
            Assert.Equal(Path.Combine(carpeta.FullName, "informe__descifrado__._txt"), Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Text)
        Finally
            portada.FindForm().Close()
            carpeta.Delete(True)
        End Try
    End Sub

    <Fact>
    Public Sub UnTextoVacioDaSuPropioMensaje()
        Dim portada = FormMainConClaves()
        Try
            Pulsar(portada, "ButtonCifraTexto")
            Dim cifra = Buscar(portada, "UCPanelCifraTexto")
            ' Encrypting with an empty text box puts a warning in the output box and an error line
            ' in the check box instead of throwing.
            Pulsar(cifra, "ButtonHacerOperacion")
            Assert.Equal("¡¡ PROBLEMILLA !! No hay ningun texto para cifrar", Buscar(cifra, "TextBoxTextoCifrado").Text)
            Assert.Equal("ERROR - El proceso no se ha realizado", Buscar(cifra, "TextBoxComprobacion").Text)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub LaCajaDeLaClaveSeHabilitaConSuVentana()
        Dim portada = FormMainConClaves()
        Try
            Dim form = portada.FindForm()
            ' Disabling and re-enabling the window must leave the key box enabled again.
            form.Enabled = False
            form.Enabled = True
            Assert.True(Buscar(Buscar(portada, "UcKeysHexadecimal1"), "TextBoxKey").Enabled)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClavesRechazadasSeMuestranEnElPanelInicial()
        Dim portada = FormMainConClaves()
        Try
            Dim claves = Buscar(portada, "UcKeysHexadecimal1")
            ' The IV becomes the first 32 hex characters (16 bytes) of the key, and the key is
            ' then set to that same text. Because key and IV are now equal, encryption is refused.
            Buscar(claves, "TextBoxIV").Text = Buscar(claves, "TextBoxKey").Text.Substring(0, 32)
            Buscar(claves, "TextBoxKey").Text = Buscar(claves, "TextBoxIV").Text
            Pulsar(portada, "ButtonCifraTexto")
            Dim inicial = Buscar(portada, "UCPanelInicial")
            ' On refusal, PanelSalida must hold only UCPanelInicial, and its verbose box must
            ' explain the problem.
            Assert.Same(inicial, Buscar(portada, "PanelSalida").Controls.Cast(Of Control)().Single())
            Assert.Contains("son iguales", Buscar(inicial, "TextBoxVerbose").Text)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub CifrarSinClavesSeInformaEnElPanel()
        Using form As New Form()
            ' A panel added on its own has no keys, so encryption must report that in the output
            ' box instead of throwing.
            Dim cifra As New UCPanelCifraTexto()
            form.Controls.Add(cifra)
            form.Show()
            Buscar(cifra, "TextBoxTextoEnClaro").Text = TEXTO
            Pulsar(cifra, "ButtonHacerOperacion")
            Assert.Contains("El valor del objeto claves es nothing", Buscar(cifra, "TextBoxTextoCifrado").Text)
            Assert.Equal("ERROR - El proceso no se ha realizado", Buscar(cifra, "TextBoxComprobacion").Text)
        End Using
    End Sub

    <Fact>
    Public Sub LosCambiosPendientesSeGuardanAntesDeDescartarse()
        Dim fichero = Path.GetTempFileName()
        Try
            ' A file name and an unsaved document are both set. Answering "Cancel" to the save
            ' prompt aborts the open and leaves the document pending. Answering "Yes" writes the
            ' document to the file before the open dialog is cancelled.
            Dim menu As New MenuArchivo With {.NombreCompletoFichero = fichero, .DocumentoAGuardar = TEXTO, .PendienteGrabacion = True}
            Using Responder("Cancel")
                Assert.Equal(String.Empty, menu.Accion_ArchivoAbrir())
            End Using
            Assert.True(menu.PendienteGrabacion)
            Using Responder("Yes", "Cancel")
                Assert.Equal(String.Empty, menu.Accion_ArchivoAbrir())
            End Using
            Assert.Equal(TEXTO, File.ReadAllText(fichero))

            ' Without a file name, "Yes" leads to a further dialog that gets "Cancel". The box
            ' must keep its text, so Nuevo does not discard unsaved work.
            Dim sinNombre As New MenuArchivo With {.PendienteGrabacion = True}
            Using caja As New TextBox With {.Text = TEXTO}, respuestas = Responder("Yes", "Cancel")
                sinNombre.Accion_ArchivoNuevo(caja)
                Assert.Equal(TEXTO, caja.Text)
            End Using
        Finally
            File.Delete(fichero)
        End Try
    End Sub

    <Fact>
    Public Sub ElComboDeUnaEnumeracionListaSusConstantes()
        ' The helper fills the combo with the enumeration's constant names as strings, and
        ' SetValor followed by GetValor must return the same constant.
        Using combo As New ComboBox(), ayudante As New Util.Enumeraciones.UtilEnumHelperComboBox(Of ETrabajoRealizar)(combo)
            Assert.Equal({"GenerarClave", "GenerarIV"}, combo.Items.Cast(Of String)())
            ayudante.SetValor(ETrabajoRealizar.GenerarIV)
            Assert.Equal(ETrabajoRealizar.GenerarIV, ayudante.GetValor())
        End Using
    End Sub

    <Fact>
    Public Sub UnTextoPuestoDesdeOtroHiloSeEscribeEnElHiloDelControl()
        ' The global flag is saved so that it can be restored. Setting it to True makes any
        ' unmarshalled access from another thread throw.
        Dim comprobar = Control.CheckForIllegalCrossThreadCalls
        Control.CheckForIllegalCrossThreadCalls = True
        Using form As New Form()
            Dim caja As New UCTextBoxControlBasico()
            form.Controls.Add(caja)
            form.Show()
            Dim fallo As Exception = Nothing
            ' The worker thread sets Text, and any exception is caught into fallo so the test
            ' thread can assert on it.
            Dim hilo As New Threading.Thread(Sub()
                                                  Try
                                                      caja.Text = TEXTO
                                                  Catch ex As Exception
                                                      fallo = ex
                                                  End Try
                                              End Sub)
            hilo.Start()
            ' Pumping messages while the worker runs lets a call it marshals to the UI thread
            ' complete. A blocking marshalled call would otherwise wait forever.
            While hilo.IsAlive
                Application.DoEvents()
            End While
            Control.CheckForIllegalCrossThreadCalls = comprobar

            Assert.Null(fallo)
            Assert.Equal(TEXTO, caja.Text)
        End Using
    End Sub

End Class
