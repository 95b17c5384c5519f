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

    Friend Shared Function Buscar(raiz As Control, nombre As String) As Control
        Return raiz.Controls.Find(nombre, True).Single()
    End Function

    Friend Shared Sub Pulsar(raiz As Control, nombre As String)
        CType(Buscar(raiz, nombre), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the next "Save As" dialog (Mono's own) with the given path.
    ''' </summary>
    Private Shared Sub GuardarComoEn(ruta As String)
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim dialogo = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = "DialogForm")
                                   If dialogo Is Nothing Then Return
                                   reloj.Stop()
                                   dialogo.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ruta
                                   dialogo.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                               End Sub
        reloj.Start()
    End Sub

    ''' <summary>
    ''' FormMain shown, with AES chosen and a random key and IV made in the key panel.
    ''' </summary>
    Private Shared Function FormMainConClaves() As Control
        Dim form As New FormMain()
        form.Show()
        Dim portada = Buscar(form, "UcPortadaMain1")
        Dim claves = Buscar(portada, "UcKeysHexadecimal1")
        CType(Buscar(claves, "ComboBoxCifra"), ComboBox).SelectedItem = "Aes"
        Pulsar(claves, "ButtonGenerarKeyAleatoria")
        Pulsar(claves, "ButtonGenerarIVAleatorio")
        Return portada
    End Function

    <Fact>
    Public Sub CifraUnTextoYLoDescifra()
        Dim portada = FormMainConClaves()
        Try
            Pulsar(portada, "ButtonCifraTexto")
            Dim cifra = Buscar(portada, "UCPanelCifraTexto")
            Buscar(cifra, "TextBoxTextoEnClaro").Text = TEXTO
            CType(Buscar(cifra, "CheckBoxComprobarDescifrado"), CheckBox).Checked = True
            Pulsar(cifra, "ButtonHacerOperacion")
            Dim cifrado = Buscar(cifra, "TextBoxTextoCifrado").Text
            Assert.Equal(" - Terminado sin problemas", Buscar(cifra, "TextBoxComprobacion").Text)

            Pulsar(portada, "ButtonDescifraTexto")
            Dim descifra = Buscar(portada, "UCPanelDescifraTexto")
            Buscar(descifra, "TextBoxTextoCifrado").Text = cifrado
            Pulsar(descifra, "ButtonHacerOperacion")
            Assert.Equal(TEXTO, Buscar(descifra, "TextBoxTextoDescifrado").Text)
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
            Buscar(cifra, "UcEscogeNombreFicheroCifrado").Focus()
            Dim cifrado = Buscar(cifra, "UcEscogeNombreFicheroCifrado").Text
            Assert.Equal(Path.Combine(carpeta.FullName, "informe__txt__.cifrada"), cifrado)
            Pulsar(cifra, "ButtonHacerOperacion")
            Assert.Equal(" - Terminado sin problemas", Buscar(cifra, "TextBoxComprobacion").Text)

            Pulsar(portada, "ButtonDescifraFichero")
            Dim descifra = Buscar(portada, "UCPanelDescifraFichero")
            Buscar(descifra, "UcEscogeNombreFicheroCifrado").Text = cifrado
            Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Focus()
            Dim descifrado = Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Text
            Pulsar(descifra, "ButtonHacerOperacion")
            Assert.Equal(TEXTO, File.ReadAllText(descifrado))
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
            Buscar(claves, "TextBoxIV").Text = Buscar(claves, "TextBoxKey").Text.Substring(0, 32)
            Buscar(claves, "TextBoxKey").Text = Buscar(claves, "TextBoxIV").Text
            Pulsar(portada, "ButtonCifraTexto")
            Dim inicial = Buscar(portada, "UCPanelInicial")
            Assert.Same(inicial, Buscar(portada, "PanelSalida").Controls.Cast(Of Control)().Single())
            Assert.Contains("son iguales", Buscar(inicial, "TextBoxVerbose").Text)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub CifrarSinClavesSeInformaEnElPanel()
        Using form As New Form()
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
    Public Sub UnFalloAlGuardarNoBorraElTextoDeEntrada()
        Dim portada = FormMainConClaves()
        Try
            Pulsar(portada, "ButtonCifraTexto")
            Dim cifra = Buscar(portada, "UCPanelCifraTexto")
            Buscar(cifra, "TextBoxTextoEnClaro").Text = TEXTO
            Pulsar(cifra, "ButtonHacerOperacion")
            Dim cifrado = Buscar(cifra, "TextBoxTextoCifrado").Text
            GuardarComoEn("/proc/no_se_puede_escribir.txt")
            Pulsar(cifra, "ButtonSave")
            Assert.Equal("Problemas al guardar el texto.", Buscar(cifra, "TextBoxComprobacion").Text)
            Assert.Equal(TEXTO, Buscar(cifra, "TextBoxTextoEnClaro").Text)

            Pulsar(portada, "ButtonDescifraTexto")
            Dim descifra = Buscar(portada, "UCPanelDescifraTexto")
            Buscar(descifra, "TextBoxTextoCifrado").Text = cifrado
            Pulsar(descifra, "ButtonHacerOperacion")
            GuardarComoEn("/proc/no_se_puede_escribir.txt")
            Pulsar(descifra, "ButtonSave")
            Assert.Equal("Problemas al guardar el texto.", Buscar(descifra, "TextBoxComprobacion").Text)
            Assert.Equal(cifrado, Buscar(descifra, "TextBoxTextoCifrado").Text)
        Finally
            portada.FindForm().Close()
        End Try
    End Sub

    <Fact>
    Public Sub ElNombreDescifradoSeSugiereConVariosGuionesBajos()
        Dim carpeta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
        Dim portada = FormMainConClaves()
        Try
            Dim cifrado = Path.Combine(carpeta.FullName, "informe___txt__.cifrada")
            File.WriteAllText(cifrado, TEXTO)
            Pulsar(portada, "ButtonDescifraFichero")
            Dim descifra = Buscar(portada, "UCPanelDescifraFichero")
            Buscar(descifra, "UcEscogeNombreFicheroCifrado").Text = cifrado
            Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Focus()
            Assert.Equal(Path.Combine(carpeta.FullName, "informe__descifrado__._txt"), Buscar(descifra, "UcEscogeNombreFicheroDescifrado").Text)
        Finally
            portada.FindForm().Close()
            carpeta.Delete(True)
        End Try
    End Sub

End Class
