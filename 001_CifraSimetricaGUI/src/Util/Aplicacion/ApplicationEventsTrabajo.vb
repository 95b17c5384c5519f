' Shared helpers that log application lifecycle events to two places. Each method builds a
' UnMensaje from a fixed label, the executable's file name (without folder or extension) and the
' version text, then writes it through Errores.Log.Write with the executable path and product
' version. It then writes the same text to My.Application.Log under the matching TraceEventType.
' The class keeps no instance state: the two shared fields are computed once, when the type is
' first used, and every method reads them.
Namespace Util.Aplicacion

    ''' <summary>
    ''' Manejador del Applications Eventos para definir los diferentes estados:
    ''' LogToNetworkAvailabilityChanged
    ''' LogToStartup
    ''' LogToStartupNextInstance
    ''' LogToShutdown
    ''' LogToUnhandledException
    ''' </summary>
    Friend NotInheritable Class ApplicationEventsTrabajo

        ''' <summary>
        ''' Constante con el nombre de la aplicación
        ''' </summary>
        Private Shared _Aplicacion As String = System.IO.Path.GetFileNameWithoutExtension( _
         System.Windows.Forms.Application.ExecutablePath)
        ''' <summary>
        ''' Constante con la version de la aplicación
        ''' </summary>
        Private Shared _Version As String = _
          CifraSimetricaGUI.Util.Formularios.TextosFormularios.GetVersionAplicacionCuatroCifras

        ''' <summary>
        ''' Overridden to stop the instance construction
        ''' </summary>
        Private Sub New()
            ' The constructor is private, so the class cannot be instantiated and is used only
            ' through its shared methods.
            MyBase.New()
        End Sub

        Public Shared Sub LogToNetworkAvailabilityChanged(ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs)
            ' The boolean e.IsNetworkAvailable becomes "True" or "False" in the text. The event
            ' type stays Information whether the network went up or down.
            Dim UnMensaje As New CifraSimetricaGUI.Util.Errores.UnMensaje("Programa - Red disponible...: " & e.IsNetworkAvailable & " " & _Aplicacion & _Version, System.Diagnostics.TraceEventType.Information)
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            Dim Msg As String = UnMensaje.ToString
            My.Application.Log.WriteEntry(Msg, System.Diagnostics.TraceEventType.Information)
        End Sub

        Public Shared Sub LogToStartup()
            Dim UnMensaje As New CifraSimetricaGUI.Util.Errores.UnMensaje
            ' The startup line carries the Start event type, which is also used for the
            ' My.Application.Log entry.
            UnMensaje.TraceEventType = System.Diagnostics.TraceEventType.Start
            UnMensaje.WriteLine("Programa Startup............: " & _Aplicacion & _Version)
            ' Msg is taken before UnMensaje is replaced, so the My.Application.Log entry keeps
            ' only the startup line and not the network line built afterwards.
            Dim Msg As String = UnMensaje.ToString
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            UnMensaje = New CifraSimetricaGUI.Util.Errores.UnMensaje
            ' Both branches write the same text; only the level differs, Information when a
            ' network is available and Warning when not. This line reaches only Errores.Log.Write.
            If My.Computer.Network.IsAvailable Then
                UnMensaje.WriteLine("Startup Internet disponible.: " & _
                My.Computer.Network.IsAvailable, System.Diagnostics.TraceEventType.Information)
            Else
                UnMensaje.WriteLine("Startup Internet disponible.: " & _
                My.Computer.Network.IsAvailable, System.Diagnostics.TraceEventType.Warning)
            End If
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            My.Application.Log.WriteEntry(Msg, System.Diagnostics.TraceEventType.Start)
        End Sub

        Public Shared Sub LogToStartupNextInstance()
            ' A second launch while the program is already running is logged as a Warning.
            Dim UnMensaje As New CifraSimetricaGUI.Util.Errores.UnMensaje("Programa StartupNextInstance: " & _Aplicacion & _Version, System.Diagnostics.TraceEventType.Warning)
            Dim Msg As String = UnMensaje.ToString
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            My.Application.Log.WriteEntry(Msg, System.Diagnostics.TraceEventType.Warning)
        End Sub

        Public Shared Sub LogToShutdown()
            Dim UnMensaje As New CifraSimetricaGUI.Util.Errores.UnMensaje("Programa Shutdown...........: " & _Aplicacion & _Version, System.Diagnostics.TraceEventType.Stop)
            Dim Msg As String = UnMensaje.ToString
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            My.Application.Log.WriteEntry(Msg, System.Diagnostics.TraceEventType.Stop)
        End Sub

        Public Shared Sub LogToUnhandledException(ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs)
            Dim UnMensaje As New CifraSimetricaGUI.Util.Errores.UnMensaje
            UnMensaje.TraceEventType = System.Diagnostics.TraceEventType.Error
            UnMensaje.WriteLine("Programa UnhandledException.: " & _Aplicacion & _Version)
            ' Exception.ToString adds the type, message and stack trace, so the log keeps the
            ' whole failure context.
            UnMensaje.WriteLine(e.Exception.ToString)
            Dim Msg As String = UnMensaje.ToString
            CifraSimetricaGUI.Util.Errores.Log.Write(System.Windows.Forms.Application.ExecutablePath, System.Windows.Forms.Application.ProductVersion, UnMensaje.ToString)
            My.Application.Log.WriteEntry(Msg, System.Diagnostics.TraceEventType.Error)
            ' The exception reaches My.Application.Log twice: inside Msg, and again through
            ' WriteException together with the fixed note.
            My.Application.Log.WriteException(e.Exception, System.Diagnostics.TraceEventType.Error, "Este error (Excepción) no esta controlado")
        End Sub
    End Class
End Namespace
