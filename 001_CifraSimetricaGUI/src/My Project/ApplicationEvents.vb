Namespace My

    ' Los eventos de la aplicación quedan registrados en el log mediante ApplicationEventsTrabajo.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Startup runs once, before the first form opens. The handler only passes the event to
        ''' ApplicationEventsTrabajo for logging and uses nothing from the arguments.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Util.Aplicacion.ApplicationEventsTrabajo.LogToStartup()
        End Sub

        ''' <summary>
        ''' StartupNextInstance is raised in the instance that is already running when the program
        ''' is launched again. The new command line in e is not passed to the logger.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            Util.Aplicacion.ApplicationEventsTrabajo.LogToStartupNextInstance()
        End Sub

        Private Sub MyApplication_Shutdown(sender As Object, e As EventArgs) Handles Me.Shutdown
            Util.Aplicacion.ApplicationEventsTrabajo.LogToShutdown()
        End Sub

        ''' <summary>
        ''' The arguments go to the logger so it can record the exception. This handler does not set
        ''' e.ExitApplication itself.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Util.Aplicacion.ApplicationEventsTrabajo.LogToUnhandledException(e)
        End Sub

        ''' <summary>
        ''' e carries the new availability state, which the logger receives.
        ''' </summary>
        Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            Util.Aplicacion.ApplicationEventsTrabajo.LogToNetworkAvailabilityChanged(e)
        End Sub

    End Class
End Namespace
