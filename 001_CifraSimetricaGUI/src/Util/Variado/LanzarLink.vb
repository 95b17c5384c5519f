' Helpers that hand web addresses, files and Windows programs to the operating system through
' Process.Start. When that fails they report to the user or to My.Application.Log and then
' rethrow. DobleClick is the shared path for addresses and local files. MostarTextoToNavegador
' writes text into a temporary HTML page and opens it through DobleClick; MostarTextoToNotePad
' writes a temporary text file and opens it through LanzarNotepad. Both text helpers pump window
' messages for a fixed number of seconds, then delete their temporary file. No state is kept
' between calls.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace Util.Variado


    ''' <summary>
    ''' Funciones para lanzar paginas web o programas externos
    ''' </summary>
    Friend NotInheritable Class LanzarLink

        ''' <summary>
        ''' The constructor is private, so only the shared members are used.
        ''' </summary>
        Private Sub New()
            MyBase.New()
        End Sub

#Region "Lanzar paginas web"


        ''' <summary>
        ''' Abre el recurso indicado con el programa adecuado en este sistema
        ''' </summary>
        Public Shared Sub DobleClick(ByVal RecursoALanzar As String)
            ' A Nothing or empty resource does nothing at all: no message and no exception.
            If Not String.IsNullOrEmpty(RecursoALanzar) Then
                ' The network check applies to resources that are not local files. Without a
                ' network the user sees a warning and nothing is thrown; a local file, such as the
                ' temporary page from MostarTextoToNavegador, still opens.
                If Not My.Computer.Network.IsAvailable AndAlso Not File.Exists(RecursoALanzar) Then
                    MessageBox.Show( _
                    "No he podido cargar la página", _
                    "Problema - No hay conexión con Internet", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Warning, _
                    MessageBoxDefaultButton.Button1, _
                    MessageBoxOptions.DefaultDesktopOnly)
                    Exit Sub
                End If
                Try
                    ' Process.Start with a single string lets the shell open the resource with its
                    ' registered handler, so a page, a mailto address and a document each open in
                    ' their own program.
                    System.Diagnostics.Process.Start(RecursoALanzar)
                Catch ex As Exception
                    ' The error text records the module, type and method from reflection, the UTC
                    ' time, the resource and the system message. It is logged as Error, and then
                    ' the bare Throw rethrows the original exception with its stack trace intact.
                    Using swError As New StringWriter(CultureInfo.CurrentCulture)
                        swError.WriteLine( _
                            "ERROR EN: " & _
                            ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name & _
                            ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & _
                            ">" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                        swError.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                        swError.WriteLine("DESCRIPCION  : ")
                        swError.WriteLine("Problemas al cargar la página " & RecursoALanzar)
                        swError.WriteLine("MENSAJE DEL SISTEMA : ")
                        swError.WriteLine(ex.Message)
                        swError.Flush()
                        My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Error)
                        Throw
                    End Using
                End Try
            End If
        End Sub

#End Region

#Region "Lanzar programitas predeterminados de Windows"

        ''' <summary>
        ''' Lanza la calculadora de Windows
        ''' </summary>
        ''' <returns>True si ha ejecutado correctamente el proceso, falso en caso de error</returns>
        Public Shared Function LanzarCalculadora() As Boolean
            ' Every failure leaves through the rethrow in the Catch, so whenever this function
            ' returns, it returns True.
            Dim ResultadoLanzarCalculadora As Boolean

            ResultadoLanzarCalculadora = True

            Dim PathCalculadora As String = String.Empty
            Dim DirectorioSistema As String = String.Empty

            ' The path is the system folder joined with calc.exe. Unlike LanzarNotepad, nothing
            ' checks first that the file exists; a missing program surfaces only as the exception
            ' caught below.
            DirectorioSistema = Environment.GetFolderPath(Environment.SpecialFolder.System)

            PathCalculadora = Path.Combine(DirectorioSistema, "calc.exe")

            Try
                System.Diagnostics.Process.Start(PathCalculadora)
            Catch ex As Exception
                Using swError As New StringWriter(CultureInfo.CurrentCulture)
                    swError.WriteLine("No encuentro la calculadora del sistema")
                    swError.WriteLine("La he buscado en el directorio del sistema ")
                    swError.WriteLine("En el directorio .. [" & DirectorioSistema & "]")
                    swError.WriteLine("Buscando el fichero [" & PathCalculadora & "]")
                    swError.WriteLine("MENSAJE DEL SISTEMA : ")
                    swError.WriteLine(ex.Message)
                    swError.Flush()
                    ' Order on failure: the user sees the box, a Verbose log entry follows, and
                    ' then the exception is rethrown to the caller.
                    MessageBox.Show(swError.ToString, "Problema busscho gordo", _
                       MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                       MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Verbose)
                    Throw
                End Using
            End Try

            Return ResultadoLanzarCalculadora

        End Function
        ''' <summary>
        ''' Lanza el programa NotePad.exe de Windows sin fichero
        ''' </summary>
        ''' <returns>True si ha ejecutado correctamente el proceso, falso en caso de error</returns>
        Public Shared Function LanzarNotepad() As Boolean
            ' An empty name skips the file check in the overload and starts notepad with an empty
            ' argument, which gives a blank document.
            Return LanzarNotepad(String.Empty)
        End Function

        ''' <summary>
        ''' Lanza el programa NotePad.exe de Windows con un fichero
        ''' </summary>
        ''' <returns>True si ha ejecutado correctamente el proceso, falso en caso de error</returns>
        Public Shared Function LanzarNotepad(ByVal NombreFicheroCompleto As String) As Boolean
            Dim ResultadoLanzarNotepad As Boolean

            ResultadoLanzarNotepad = True

            Dim PathNotepad As String = String.Empty
            Dim DirectorioSistema As String = String.Empty

            DirectorioSistema = Environment.GetFolderPath(Environment.SpecialFolder.System)

            PathNotepad = Path.Combine(DirectorioSistema, "notepad.exe")
            ' If notepad is missing, nothing is started. The text is logged as Error and thrown as
            ' a FileNotFoundException carrying the same text.
            If Not File.Exists(PathNotepad) Then
                Using swError As New StringWriter(CultureInfo.CurrentCulture)
                    swError.WriteLine("El fichero [NotePad.exe] no existe en la carpeta ")
                    swError.WriteLine("La he buscado en el directorio del sistema ")
                    swError.WriteLine("En el directorio .. [" & DirectorioSistema & "]")
                    swError.WriteLine("MENSAJE DEL SISTEMA : ")
                    swError.Flush()
                    My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Error)
                    Throw New System.IO.FileNotFoundException(swError.ToString)
                End Using
            End If

            ' In Visual Basic, Nothing compares equal to String.Empty, so a Nothing name also
            ' skips this check.
            If NombreFicheroCompleto <> String.Empty Then
                'Si paso un nombre de fichero
                If Not File.Exists(NombreFicheroCompleto) Then
                    Using swError As New StringWriter(CultureInfo.CurrentCulture)
                        swError.WriteLine("El fichero [" & NombreFicheroCompleto & "] no existe ")
                        swError.WriteLine("SOLUCIÓN: se presenta [notepad.exe] en blanco")

                        swError.Flush()
                        MessageBox.Show(swError.ToString, "Problema busscho gordo", _
                           MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                           MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                        My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Verbose)

                    End Using
                    ' A missing file only warns the user and sets the result to False.
                    ' Process.Start below still runs with that name as its argument.
                    ResultadoLanzarNotepad = False
                End If
            End If

            Try
                System.Diagnostics.Process.Start(PathNotepad, NombreFicheroCompleto)
            Catch ex As Exception
                Using swError As New StringWriter(CultureInfo.CurrentCulture)
                    swError.WriteLine( _
                        "ERROR EN: " & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                    swError.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    swError.WriteLine("DESCRIPCION  : ")
                    swError.WriteLine("Ni idea ")
                    swError.WriteLine("MENSAJE DEL SISTEMA : ")
                    swError.WriteLine(ex.Message)
                    swError.Flush()
                    ' Start failures are logged at Verbose level and rethrown, so callers must
                    ' handle the exception; a False result only ever means the named file was
                    ' missing.
                    My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Verbose)
                    Throw
                End Using
            End Try

            Return ResultadoLanzarNotepad

        End Function

        ''' <summary>
        ''' Muestra un texto cargado previamente en notepad (notepad.exe)
        ''' </summary>
        ''' <param name="unTexto">Texto a cargar</param>
        ''' <returns>True si ha sido correcto la muestra de texto; false en caso de error</returns>
        Public Shared Function MostarTextoToNotePad(ByVal unTexto As String) As Boolean
            Try
                Dim NombreFichero As String = String.Empty
                ' GetTempFileName creates an empty file with a unique name in the temporary folder
                ' and returns its path, so in practice the folder already exists at the check
                ' below.
                NombreFichero = Path.GetTempFileName

                Dim DirectorioTemporal As String = Path.GetDirectoryName(NombreFichero)

                If Not Directory.Exists(DirectorioTemporal) Then
                    Directory.CreateDirectory(DirectorioTemporal)
                End If

                ' CreateText overwrites that empty file. A Nothing text is replaced by a fixed
                ' placeholder, so notepad never opens an empty file because of a Nothing argument.
                Dim sw As StreamWriter = File.CreateText(NombreFichero)
                If unTexto Is Nothing Then
                    sw.Write("Texto con valor Nothing")
                Else
                    sw.Write(unTexto)
                End If
                sw.Flush()
                sw.Close()
                sw.Dispose()
                sw = Nothing
                ' The Boolean result is ignored. The file was just written, so LanzarNotepad's
                ' only False case, a missing file, does not apply here.
                LanzarNotepad(NombreFichero)
                'Espero 2 segundo para esborrar, para que de tiempo a editor
                Dim pauseTime As Long = 2
                ' The loop runs until the clock passes start plus pauseTime seconds. Started at
                ' 10:00:00, it spins until 10:00:02, and DoEvents keeps the forms responsive
                ' during the wait.
                Dim start As DateTime = DateTime.Now
                Dim finPausa As DateTime = start.AddSeconds(pauseTime)

                Do
                    Application.DoEvents()
                Loop While DateTime.Compare(DateTime.Now, finPausa) < 0
                ' The file is deleted only after the pause. Because any exception is rethrown by
                ' the Catch, True is returned only when every step succeeded.
                File.Delete(NombreFichero)
            Catch ex As System.Exception
                Throw
            End Try

            Return True
        End Function

#End Region

#Region "Lanzar paginas web"
        ''' <summary>
        ''' Abre y presenta el texto mostrado en una página web en el navegador
        ''' </summary>
        ''' <param name="unTexto">Texto a presentar en la web</param>
        ''' <returns>True si ha sido correcto, false si ha habido problemas al mostrarlo</returns>
        Public Shared Function MostarTextoToNavegador(ByVal unTexto As String) As Boolean
            Try
                Dim NombreFichero As String = String.Empty
                NombreFichero = Path.GetTempFileName

                Dim NombreSin As String = String.Empty
                Dim DirectorioTemporal As String = String.Empty

                ' Only the name is kept, with a new extension. A temporary name tmpAB12.tmp
                ' becomes tmpAB12.html in the same folder.
                NombreSin = Path.GetFileNameWithoutExtension(NombreFichero)
                DirectorioTemporal = Path.GetDirectoryName(NombreFichero)
                ' Only its name is used, so the empty file GetTempFileName made is removed.
                File.Delete(NombreFichero)

                If Not Directory.Exists(DirectorioTemporal) Then
                    Directory.CreateDirectory(DirectorioTemporal)
                End If

                NombreSin = NombreSin & ".html"
                NombreFichero = Path.Combine(DirectorioTemporal, NombreSin)

                ' The page wraps the text in pre, so line breaks and spacing show as written. The
                ' text is written unchanged, so characters such as < are read by the browser as
                ' markup.
                Dim sw As StreamWriter = File.CreateText(NombreFichero)
                sw.WriteLine("<html>")
                sw.WriteLine("<head>")
                sw.WriteLine("<title> Sin titulo (conocido) </title> ")
                sw.WriteLine("</head>")
                sw.WriteLine("<body>")
                sw.WriteLine("<pre>")
                If unTexto Is Nothing Then
                    sw.WriteLine("Texto con valor Nothing")
                Else
                    sw.WriteLine(unTexto)
                End If
                sw.WriteLine("</pre>")
                sw.WriteLine("</body>")
                sw.WriteLine("</html>")
                sw.Flush()
                sw.Close()
                sw.Dispose()
                sw = Nothing
                ' The pause and the delete below run whether or not the page could be opened.
                DobleClick(NombreFichero)
                'Espero 20 segundo para esborrar
                Dim pauseTime As Long = 20
                ' Same wait loop as in MostarTextoToNotePad, but for 20 seconds, before the HTML
                ' file is removed.
                Dim start As DateTime = DateTime.Now
                Dim finPausa As DateTime = start.AddSeconds(pauseTime)

                Do
                    Application.DoEvents()
                Loop While DateTime.Compare(DateTime.Now, finPausa) < 0
                ' Deleting a file that is already gone does not throw, so reaching this line
                ' without an error leads to the True result.
                File.Delete(NombreFichero)
            Catch ex As System.Exception
                Throw
            End Try

            Return True
        End Function

        ''' <summary>
        ''' Lanza la página web del autor
        ''' </summary>
        Public Shared Sub LanzarMiWebHome()
            ' Goes through DobleClick, so without a network the user sees the warning box instead
            ' of an exception.
            DobleClick("http://www.autor.example")
        End Sub

        ''' <summary>
        ''' Lanza el cliente por defecto del correo electrónico de Windows
        ''' </summary>
        Public Shared Sub LanzarMiMail()
            ' The mailto scheme is resolved by the shell to the default mail client. It also
            ' passes DobleClick's network check, which can block it when no network is available.
            DobleClick("MailTo:contacto@autor.example")
        End Sub
        ''' <summary>
        ''' Lanza el navegador por defecto de Windows
        ''' </summary>
        Public Shared Sub LanzarNavegadorPorDefecto()
            Try
                ' This calls Process.Start directly, so there is no network check here. A failure
                ' is logged as Error and rethrown.
                System.Diagnostics.Process.Start("http://www.about.blank")
            Catch ex As Exception
                Using swError As New StringWriter(CultureInfo.CurrentCulture)
                    swError.WriteLine( _
                        "ERROR EN: " & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & _
                        ">" & System.Reflection.MethodBase.GetCurrentMethod.Name)
                    swError.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                    swError.WriteLine("DESCRIPCION  : ")
                    swError.WriteLine("Problemas al cargar la página http://www.about.blank")
                    swError.WriteLine("MENSAJE DEL SISTEMA : ")
                    swError.WriteLine(ex.Message)
                    swError.Flush()
                    My.Application.Log.WriteEntry(swError.ToString, TraceEventType.Error)
                    Throw
                End Using
            End Try
        End Sub

#End Region

    End Class

End Namespace
