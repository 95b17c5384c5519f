Imports Microsoft.VisualBasic.ApplicationServices
Imports CifraSimetricaGUI.Util.Errores
Imports System.Globalization
Imports System.Security.Principal
Imports System.Reflection


Namespace Util.Formularios
    ''' <summary>
    ''' Clase estática (NOT Creatable & NOT Public Inheritable) con métodos que
    ''' desarrollan tareas útiles en la gestión de los formularios de la 
    ''' aplicación.
    ''' </summary>
    Friend NotInheritable Class TextosFormularios

        Private Sub New()
            'Constructor privado porque la clase va a ser repositorio 
            'de métodos estáticos; por lo tanto, NO se podrán crear 
            'Instancias/Objetos.
        End Sub


        Public Shared Function TextoParaBarraEstado() As String

            Dim mensajeBarraEstado As String = String.Empty

            Try

                Using elStringWriter As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                    elStringWriter.Write(String.Format(CultureInfo.CurrentCulture, _
                                                       " © Ramón 'rqv7' Ortega Vidal, {0}", _
                                                       (2010).ToString(CultureInfo.CurrentCulture)))
                    ' The range suffix appears only after the starting year. Starting year S with
                    ' current year N > S gives "..., S-N " with a trailing space; in year S itself
                    ' the text ends at S.
                    If DateTime.Now.Year > 2010 Then
                        elStringWriter.Write(String.Format(CultureInfo.CurrentCulture, _
                                                           "-{0} ", _
                                                           DateTime.Now.Year.ToString(CultureInfo.CurrentCulture)))
                    End If

                    elStringWriter.Flush()
                    mensajeBarraEstado = elStringWriter.ToString

                End Using

            Catch ex As Exception
                ' A failure is logged as a warning and the status bar gets an empty string instead
                ' of an exception.
                My.Application.Log.WriteException(ex, TraceEventType.Warning, ex.Message)
                mensajeBarraEstado = String.Empty
            End Try

            Return mensajeBarraEstado

        End Function

        Public Shared Function TextoParaBarraTitulo() As String
            Return TextoParaBarraTitulo(False)
        End Function

        Public Shared Function TextoParaBarraTitulo(ByVal añadirLaVesion As Boolean) As String

            Dim mensajeBarraTitulo As String = String.Empty
            Dim Version As String = String.Empty


            Try

                Dim LaConfiRegional As CultureInfo = CultureInfo.CurrentCulture

                'Nombre de la Aplicación & Versión
                mensajeBarraTitulo = GetNombreAplicacion()
                ' The version is read even when it will not be appended, so a failure to read it
                ' still aborts the whole title.
                Version = GetVersionAplicacionDosCifras()

                If añadirLaVesion Then
                    ' The version text already starts with " - ", giving for example "Name -
                    ' V.01.02".
                    mensajeBarraTitulo += Version
                End If

                ' The assembly name is used as the format string. A '{' or '}' in it would be read
                ' as a placeholder and raise FormatException, which is logged and rethrown.
                Return String.Format(LaConfiRegional, mensajeBarraTitulo)

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Warning, ex.Message)
                ' Throw without an argument keeps the original stack trace after logging.
                Throw
            Finally
                mensajeBarraTitulo = Nothing
                Version = Nothing
            End Try

        End Function


        Public Shared Function GetVersionAplicacionDosCifras() As String

            Dim formatoDeLaVersion As String

            Try

                Dim elNumVersion As Version = GetVersionAplicacion()

                'ASI VIENE DADO --> Aquí asumimos que el formato de la versión de la aplicación tendrá dos números de
                '                   versión (Major.Minor):
                '                           * El primer número (Major) indica versión
                '                           * El segundo (Minor) corresponde con la revisión
                'SE DEJA CÓDIFICADO --> Aquí vamos a tomar la versión de la aplicación que viene en el [AssemblyVersion()]
                '                       que habrá en el código del proyecto
                formatoDeLaVersion = " - V.{0:00}.{1:00}"

                ' {0:00} pads each part to at least two digits: version 1.2 gives " - V.01.02" and
                ' 1.12 gives " - V.01.12". Parts above 99 keep all their digits.
                Return String.Format(CultureInfo.CurrentCulture, formatoDeLaVersion, elNumVersion.Major, elNumVersion.Minor)

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Warning, ex.Message)
                Throw
            Finally
                formatoDeLaVersion = Nothing
            End Try

        End Function

        Public Shared Function GetVersionAplicacionCuatroCifras() As String

            Dim laVersion As System.Version = Nothing
            Dim formatoDeLaVersion As String

            Try

                laVersion = GetVersionAplicacion()

                formatoDeLaVersion = " - V.{0:00}.{1:00}.{2:00}.{3:00}"

                Return String.Format(CultureInfo.CurrentCulture, formatoDeLaVersion, laVersion.Major, laVersion.Minor, laVersion.Build, laVersion.Revision)

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Warning, ex.Message)
                Throw
            Finally
                formatoDeLaVersion = Nothing
                laVersion = Nothing
            End Try

        End Function

        ''' <summary>
        ''' Devuelve la versión de la aplicación (EXE/DLL) que se ha ejecutado, es decir,
        ''' respecto del EXE/DLL de entrada.
        ''' </summary>
        Public Shared Function GetVersionAplicacion() As Version

            Try

                ' The entry assembly is the process's startup EXE, not necessarily the assembly
                ' holding this code. It can be Nothing when the process was started by unmanaged
                ' code, and then this line throws NullReferenceException, which is logged as an
                ' error and rethrown.
                Return Assembly.GetEntryAssembly().GetName().Version

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Error, ex.Message)
                Throw
            End Try

        End Function


        ''' <summary>
        ''' Devuelve la versión del Ensamblado (EXE/DLL) que está siendo ejecutado,
        ''' es decir, lo que es tanto como decir que se devuelve la versión del 
        ''' Ensamblado en el que se encuentra el código desde el que se llama a este
        ''' método.
        ''' </summary>
        ''' <returns>
        ''' Devuelve la versión del Ensamblado (EXE/DLL) que está siendo ejecutado,
        ''' es decir, lo que es tanto como decir que se devuelve la versión del 
        ''' Ensamblado en el que se encuentra el código desde el que se llama a este
        ''' método.
        ''' </returns>
        Public Shared Function GetVersionEnsamblado() As Version

            Try

                ' GetExecutingAssembly returns the assembly that contains this method, whichever
                ' assembly the caller belongs to.
                Return Assembly.GetExecutingAssembly().GetName().Version

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Error, ex.Message)
                Throw
            End Try

        End Function

        ''' <summary>
        ''' Devuelve el nombre de la aplicación (EXE/DLL) que se ha ejecutado, es decir,
        ''' respecto del EXE/DLL de entrada.
        ''' </summary>
        Public Shared Function GetNombreAplicacion() As String

            Try

                Return Assembly.GetEntryAssembly().GetName().Name

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Error, ex.Message)
                Throw
            End Try

        End Function


        ''' <summary>
        ''' Devuelve el nombre del Ensamblado (EXE/DLL) que está siendo ejecutado,
        ''' es decir, lo que es tanto como decir que se devuelve el nombre del 
        ''' Ensamblado en el que se encuentra el código desde el que se llama a este
        ''' método.
        ''' </summary>
        ''' <returns>
        ''' Devuelve el nombre del Ensamblado (EXE/DLL) que está siendo ejecutado,
        ''' es decir, lo que es tanto como decir que se devuelve el nombre del 
        ''' Ensamblado en el que se encuentra el código desde el que se llama a este
        ''' método.
        ''' </returns>
        Public Shared Function GetNombreEnsamblado() As String

            Try

                Return Assembly.GetExecutingAssembly().GetName().Name

            Catch ex As Exception
                My.Application.Log.WriteException(ex, TraceEventType.Error, ex.Message)
                Throw
            End Try

        End Function


        Public Shared Function GetNombreUsuario() As String

            Return SystemInformation.UserName
        End Function

        Public Shared Function GetNombreMaquina() As String
            Return SystemInformation.ComputerName
        End Function

        Public Shared Function IsRunningAsLocalAdmin() As Boolean

            'RETORNO de la función, en principio a FALSE-NO ES ADMINISTRADOR(x decisión estratégica)-
            Dim result As Boolean = False


            Try

                Dim w As WindowsIdentity = WindowsIdentity.GetCurrent()

                ' The loop stops at the first group that matches either Administrators SID; result
                ' stays False when none does.
                For Each group As IdentityReference In w.Groups

                    ' Only groups that can be expressed as a SecurityIdentifier are translated.
                    If group.IsValidTargetType(GetType(SecurityIdentifier)) Then

                        Dim sid As SecurityIdentifier = TryCast(group.Translate(GetType(SecurityIdentifier)), SecurityIdentifier)

                        If sid.IsWellKnown(WellKnownSidType.AccountAdministratorSid) OrElse sid.IsWellKnown(WellKnownSidType.BuiltinAdministratorsSid) Then
                            result = True
                            Exit For
                        End If
                    End If
                Next

            Catch ex As Exception
                ' Errors reading the identity reach the caller unlogged; False means only that no
                ' administrator group was found.
                Throw
            End Try


            Return result

        End Function

    End Class

End Namespace
