Imports System.Windows.Forms
Imports CifraSimetricaGUI
Imports CifraSimetricaGUI.Util.Errores
Imports Xunit

''' <summary>
''' The passphrase windows: FormMainTres (AES) and FormMainDos (algorithm chosen in its combo).
''' </summary>
Public Class PalabraSemillaTests

    Private Const TEXTO As String = "Texto en claro: ñandú, 1234567890"
    Private Const PALABRA As String = "una palabra semilla"

    ''' <summary>
    ''' The tests choose each form's operation by checking its radio buttons.
    ''' </summary>
    Private Shared Sub Marcar(raiz As Control, nombre As String)
        CType(ProgramaTests.Buscar(raiz, nombre), RadioButton).Checked = True
    End Sub

    ''' <summary>
    ''' Types into the panel's input box, clicks ButtonHacerOperacion and returns whatever the
    ''' output box then shows.
    ''' </summary>
    Private Shared Function Operar(form As Form, panel As String, entrada As String, texto As String, salida As String) As String
        Dim elPanel = ProgramaTests.Buscar(form, panel)
        ProgramaTests.Buscar(elPanel, entrada).Text = texto
        ProgramaTests.Pulsar(elPanel, "ButtonHacerOperacion")
        Return ProgramaTests.Buscar(elPanel, salida).Text
    End Function

    <Fact>
    Public Sub LoQueCifraUnaVentanaLoDescifraLaOtra()
        Dim cifrado As String
        ' FormMainTres encrypts from the seed and decrypts back. FormMainDos, set to Aes with the
        ' same seed, must then decrypt the same text, so both windows derive identical key and IV
        ' from a seed.
        Using tres As New FormMainTres()
            tres.Show()
            ProgramaTests.Buscar(ProgramaTests.Buscar(tres, "UcKeysSoloClave1"), "TextBoxKey").Text = PALABRA
            Marcar(tres, "RadioButtonOperacionCifra")
            cifrado = Operar(tres, "UCPanelCifraTexto", "TextBoxTextoEnClaro", TEXTO, "TextBoxTextoCifrado")
            Marcar(tres, "RadioButtonOperacionDescifra")
            Assert.Equal(TEXTO, Operar(tres, "UCPanelDescifraTexto", "TextBoxTextoCifrado", cifrado, "TextBoxTextoDescifrado"))
            tres.Close()
        End Using

        Using dos As New FormMainDos()
            dos.Show()
            Dim claves = ProgramaTests.Buscar(dos, "UcKeysCadenaSimple1")
            ' The combo items are compared as strings, so "Aes" selects the AES entry.
            CType(ProgramaTests.Buscar(claves, "ComboBoxCifra"), ComboBox).SelectedItem = "Aes"
            ProgramaTests.Buscar(claves, "TextBoxKey").Text = PALABRA
            Marcar(dos, "RadioButtonOperacionDescifra")
            Assert.Equal(TEXTO, Operar(dos, "UCPanelDescifraTexto", "TextBoxTextoCifrado", cifrado, "TextBoxTextoDescifrado"))
            dos.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CambiarLlevaLaPalabraAFormMainDosYLaTrae()
        Using tres As New FormMainTres()
            tres.Show()
            Dim claveTres = ProgramaTests.Buscar(ProgramaTests.Buscar(tres, "UcKeysSoloClave1"), "TextBoxKey")
            claveTres.Text = PALABRA
            Dim recibida As String = Nothing
            ' The timer runs on the UI message loop and polls every 100 ms for an open
            ' FormMainDos. When it finds one, it stops, reads that form's key box and closes it.
            Dim reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       Dim dos = Application.OpenForms.OfType(Of FormMainDos)().FirstOrDefault()
                                       If dos Is Nothing Then Return
                                       reloj.Stop()
                                       recibida = ProgramaTests.Buscar(ProgramaTests.Buscar(dos, "UcKeysCadenaSimple1"), "TextBoxKey").Text
                                       dos.Close()
                                   End Sub
            reloj.Start()
            ' The assert right after this line expects recibida to be filled already. The timer
            ' must therefore fire while this Checked assignment is still running, and the seed
            ' must still be in FormMainTres's box afterwards.
            Marcar(tres, "RadioButtonCifraCambiar")

            Assert.Equal(PALABRA, recibida)
            Assert.Equal(PALABRA, claveTres.Text)
            tres.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnMensajeQueAcabaEnSaltoDeLineaConservaSuUltimoCaracter()
        ' A message ending in a line break must keep its last character. ToString closes the
        ' message with a double quote, which the assert expects right after "True".
        Dim mensaje As New UnMensaje()
        mensaje.WriteLine("Startup Internet disponible.: True")
        Assert.Contains("disponible.: True""", mensaje.ToString())
    End Sub

End Class
