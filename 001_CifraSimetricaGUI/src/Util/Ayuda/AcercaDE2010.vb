' Fills an About dialog from the application's assembly metadata and handles its buttons and
' links. On load it sets the window title, labels and description from My.Application.Info. The
' shared bug-report routine builds a "title vFileVersion" string and, when a network is available,
' opens a mail link with that string as the subject; otherwise it warns the user.
Imports System.IO
Imports System.Text

Namespace Util.Ayuda
Public NotInheritable Class AcercaDE2010
    ''' <summary>
    ''' When the assembly title is empty, the assembly name without extension is used instead, so
    ''' "CifraSimetricaGUI.exe" becomes "CifraSimetricaGUI".
    ''' </summary>
    Private Sub AcercaDE2010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim titulo As String

        ' Inicializar el formulario escribiendo datos de versión 
        '  del archivo de ensamblado.

        ' Establece el título de la aplicación, y si esta vacío, usa el nombre del ejecutable.
        If My.Application.Info.Title <> "" Then
            titulo = My.Application.Info.Title
        Else
            titulo = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Formato del título del ventana.
        Me.Text = String.Format(Globalization.CultureInfo.CurrentCulture, "Acerca de    {0}", titulo)
        ' Inicializa el texto en tiempo de ejecución.
        LabelProductName.Text = String.Format(Globalization.CultureInfo.CurrentCulture, "Nombre:     {0} ", Me.ProductName)
        LabelVersion.Text = String.Format(Globalization.CultureInfo.CurrentCulture, "Versión:    {0} ", My.Application.Info.Version.ToString)
        LabelCopyright.Text = String.Format(Globalization.CultureInfo.CurrentCulture, "Copyright:  {0} ", My.Application.Info.Copyright)
        LabelCompanyName.Text = String.Format(Globalization.CultureInfo.CurrentCulture, "Compañía:   {0} ", My.Application.Info.CompanyName)
        ' Each WriteLine ends with a newline, so the text box shows the heading and the
        ' description on separate lines.
        Using Escritor = New StringWriter(Globalization.CultureInfo.CurrentCulture)
            Escritor.WriteLine("Descripcion: ")
            Escritor.WriteLine(My.Application.Info.Description)
            Escritor.Flush()
            TextBoxDescription.Text = Escritor.ToString
        End Using
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LinkLabelAyudaEnLinea_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelAyudaEnLinea.LinkClicked
        ' Only a message saying there is no online help is shown; nothing is opened.
        MessageBox.Show("Pues no... no hay ayuda en línea", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        Return
    End Sub

    Private Sub LinkLabelInformarDeUnBug_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelInformarDeUnBug.LinkClicked
        InformarDeUnBugOMejora()
        Return
    End Sub

    ''' <summary>
    ''' Being Shared, this can be called without an instance of the dialog, which is how the link
    ''' handler uses it.
    ''' </summary>
    Public Shared Sub InformarDeUnBugOMejora()
        Dim titulo As String
        Dim infoDelEnsabamblado As FileVersionInfo = Nothing
        Dim tituloCompleto As String = String.Empty

        If My.Application.Info.Title <> "" Then
            titulo = My.Application.Info.Title
        Else
            titulo = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If


        ' This version comes from the file version of the assembly that contains this code, not
        ' from My.Application.Info.Version, so the two can differ.
        infoDelEnsabamblado = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)

        tituloCompleto = titulo & " v" & infoDelEnsabamblado.FileVersion

        ' This only tests for any network connection, and the mail link is handed to the shell to
        ' open.
        If (My.Computer.Network.IsAvailable()) Then
            Dim Queriabugs As StringBuilder = New StringBuilder()
            Queriabugs.AppendFormat("mailto:soporte@cifrado.example?subject=Bug o mejora en {0}", tituloCompleto)
            Process.Start(Queriabugs.ToString())
        Else
            MessageBox.Show("No hay conexion con internet ", "PROBLEMA", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If
    End Sub
End Class
End Namespace
