Imports System.IO
Imports System.Globalization

Namespace Util.Errores
''' <summary>
''' Clase para el manejo de mensajes de error
''' </summary>
Public NotInheritable Class Log

#Region "Miembros de instancia"

    ''' <summary>
    ''' Logging stays on unless the four-argument constructor or the property turns it off.
    ''' </summary>
    Private _Enabled As Boolean = True
    Private _valorApplicationExecutablePath As String = String.Empty
    Private _valorVersionApplication As String = String.Empty
    ''' <summary>
    ''' Defaults to False, so the two-argument constructor shows no notice.
    ''' </summary>
    Private _EmitirMensajeAvisoAlEscribirFichero As Boolean
    Private _NombreCompetoFicheroLog As String = String.Empty

#End Region

#Region "Miembros Compartidos y Constantes"

    ''' <summary>
    ''' Shared by every instance and by the Shared overloads, so all writes and rotations in this
    ''' application domain go through one lock. It does not coordinate with other processes that
    ''' open the same file.
    ''' </summary>
    Private Shared _RW1 As New System.Threading.ReaderWriterLock

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Get/Set, Devuelve ó establece si el proceso de escritura, está activo o no
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Return _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Get/Set, Valor ApplicationExecutablePath del programa principal
    ''' </summary>
    Public Property ValorApplicationExecutablePath() As String
        Get
            Return _valorApplicationExecutablePath
        End Get
        Private Set(ByVal value As String)
            ' Validation runs before the field is assigned, so an invalid value throws and leaves
            ' the field unchanged.
            ControlParametroApplicationExecutablePath(value)
            _valorApplicationExecutablePath = value
        End Set
    End Property

    ''' <summary>
    ''' Get/Set, Valor que especifica el directorio de la versión
    ''' </summary>
    Public Property ValorVersionApplication() As String
        Get
            Return _valorVersionApplication
        End Get
        Private Set(ByVal value As String)
            ControlParametroVersionProgramaEjecutable(value)
            _valorVersionApplication = value
        End Set
    End Property

    ''' <summary>
    ''' Get, Nombre del fichero final
    ''' </summary>
    ''' <remarks>
    ''' Al utilizar el constructor, se genera el nombre del fichero de log
    ''' </remarks>
    Public ReadOnly Property GetNombreCompetoFicheroLog() As String
        Get
            Return _NombreCompetoFicheroLog
        End Get
    End Property


    ''' <summary>
    ''' Get/Set, Emitir mensaje de aviso, al escribirse el fichero
    ''' </summary>
    ''' <remarks>
    ''' Muestra un mensaje de aviso cuando se escribe el fichero de log
    ''' </remarks>
    Public Property EmitirMensajeAvisoAlEscribirFichero() As Boolean
        Get
            Return _EmitirMensajeAvisoAlEscribirFichero
        End Get
        Set(ByVal value As Boolean)
            _EmitirMensajeAvisoAlEscribirFichero = value
        End Set
    End Property

#End Region

#Region "Métodos Compartidos Privados/Publicos"

#Region "ControlParametroApplicationExecutablePath"

    ''' <summary>
    ''' Controla que el valor de pValorApplicationExecutablePath sea de acuerdo a lo que se espera
    ''' </summary>
    Private Shared Sub ControlParametroApplicationExecutablePath(ByVal pValorApplicationExecutablePath As String)
        ' Null and empty strings are both rejected with ArgumentNullException.
        If String.IsNullOrEmpty(pValorApplicationExecutablePath) Then
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.

            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                ' GetCurrentMethod here names this validation method, not its caller.
                txtMsg.WriteLine("ERROR EN:  =>" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                ' The time is converted to UTC but formatted with the current culture, so its
                ' layout follows the user's regional settings.
                txtMsg.Write(" =>" & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.Write("|" & System.Windows.Forms.SystemInformation.UserName)
                txtMsg.WriteLine("|" & System.Windows.Forms.SystemInformation.ComputerName)
                txtMsg.WriteLine("DESCRIPCION: ")
                txtMsg.WriteLine(" =>Falta el valor de ApplicationExecutablePath")
                txtMsg.WriteLine("   No se permiten cadenas vacías o nulas")
                txtMsg.Flush()
                ' The entry goes to My.Application.Log before the throw, so it is recorded even if
                ' the caller swallows the exception.
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                Throw New ArgumentNullException("pValorApplicationExecutablePath", txtMsg.ToString)
            End Using

        End If

        ' Rejects values with no file name to build the log name from. For example, "C:\Apps\" and
        ' ".exe" both give an empty name.
        If String.IsNullOrEmpty(System.IO.Path.GetFileNameWithoutExtension(pValorApplicationExecutablePath)) Then
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.

            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                txtMsg.WriteLine("ERROR EN:  =>" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                txtMsg.Write(" =>" & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.Write("|" & System.Windows.Forms.SystemInformation.UserName)
                txtMsg.WriteLine("|" & System.Windows.Forms.SystemInformation.ComputerName)
                txtMsg.WriteLine("DESCRIPCION: ")
                txtMsg.WriteLine(" => No he podido extraer el nombre del programa ejecutable")
                txtMsg.WriteLine("    Posiblemente el valor no se haya introducido el valor pedido")
                txtMsg.WriteLine("    [System.Windows.Forms.Application.ExecutablePath]")
                txtMsg.Flush()
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                Throw New ArgumentException(txtMsg.ToString, "pValorApplicationExecutablePath")
            End Using

        End If

    End Sub

#End Region

#Region "ControlParametroVersionProgramaEjecutable"

    Private Shared Sub ControlParametroVersionProgramaEjecutable(ByVal pVersionProgramaEjecutable As String)

        ' Same rule as for the executable path: null and empty both throw ArgumentNullException
        ' after being logged.
        If String.IsNullOrEmpty(pVersionProgramaEjecutable) Then
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.

            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                txtMsg.WriteLine("ERROR EN:  =>" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                txtMsg.Write(" =>" & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.Write("|" & System.Windows.Forms.SystemInformation.UserName)
                txtMsg.WriteLine("|" & System.Windows.Forms.SystemInformation.ComputerName)
                txtMsg.WriteLine("DESCRIPCION: ")
                txtMsg.WriteLine(" =>Falta el valor de pVersionProgramaEjecutable")
                txtMsg.WriteLine("   No se permiten cadenas vacías o nulas")
                txtMsg.Flush()
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                Throw New ArgumentNullException("pVersionProgramaEjecutable", txtMsg.ToString)
            End Using

        End If

    End Sub

#End Region

#Region "ProcesoMontarNombreFicheroLog"

    Private Shared Function ProcesoMontarNombreFicheroLog(ByVal pValorApplicationExecutablePath As String,
                                                          ByVal pVersionProgramaEjecutable As String) As String

        ' This runs outside the Try, so a failure here is not sent to My.Application.Log.
        Dim nombreProgramaEjecutableSinExtension As String = System.IO.Path.GetFileNameWithoutExtension(pValorApplicationExecutablePath)

        Try
            Dim carpetaBaseDeUsuario As String = String.Empty
            Dim carpetaAplicacion As String = String.Empty
            Dim carpetaBaseDeDatos As String = String.Empty
            Dim nombreCompletoFicheroExtension As String = String.Empty
            Dim nombreDirectorioVersion As String = String.Empty

            'Directorio base del usuario que ejecuta el proceso
            carpetaBaseDeUsuario = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

            'Carpeta de acceso de ésta aplicación
            carpetaAplicacion = System.IO.Path.Combine(carpetaBaseDeUsuario, "evsatix")

            'Se le añade que sé que habrá un directorio más ("evsatix") para todos los programas, que lo llamaré "Aplicacion"
            carpetaBaseDeDatos = System.IO.Path.Combine(carpetaAplicacion, nombreProgramaEjecutableSinExtension)

            'Añado el valor del directorio de la versión
            nombreDirectorioVersion = System.IO.Path.Combine(carpetaBaseDeDatos, pVersionProgramaEjecutable)

            'Le pongo la extensión de "log" y ya tengo el nombre completo
            nombreCompletoFicheroExtension = System.IO.Path.Combine(nombreDirectorioVersion,
                                                                      nombreProgramaEjecutableSinExtension & ".log_evsatix")
            'si no existe el directorio de la aplicación, lo creo
            If (Not System.IO.Directory.Exists(nombreDirectorioVersion)) Then
                ' CreateDirectory also creates any missing parent folders, so one call builds the
                ' whole chain.
                System.IO.Directory.CreateDirectory(nombreDirectorioVersion)
            End If

            Return nombreCompletoFicheroExtension

        Catch ex As Exception
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                txtMsg.WriteLine("ERROR EN:  =>" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name &
                                     ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                txtMsg.Write(" =>" & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.Write("|" & System.Windows.Forms.SystemInformation.UserName)
                txtMsg.WriteLine("|" & System.Windows.Forms.SystemInformation.ComputerName)
                txtMsg.WriteLine("DESCRIPCION: ")
                txtMsg.WriteLine(ex.Message)
                txtMsg.Flush()
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                ' A bare Throw keeps the original exception and its stack trace after the log
                ' entry.
                Throw
            End Using

        End Try

    End Function

#End Region

#Region "ProcesoMantenimientoFichero"

    ''' <summary>
    ''' Proceso de mantenimeinto del fichero
    ''' </summary>
    Private Shared Sub ProcesoMantenimientoFichero(ByVal nombreFicheroLog As String)

        'Variable con la descripcion del fichero LOG
        Dim datosFichero As System.IO.FileInfo = Nothing
        'Variable donde guardo la cadena con la información del objeto
        Dim datosObjeto As String = String.Empty
        'Objetos para el manejo de ficheros
        Dim objFS As System.IO.FileStream = Nothing
        Dim objEscritura As System.IO.StreamWriter = Nothing
        Dim objLecturaFS As System.IO.FileStream = Nothing
        Dim objLectura As System.IO.StreamReader = Nothing
        'Donde guardo el nombre completo del fichero temporal
        Dim nombreTemporal As String = String.Empty

        Try
            ' A reader lock lets several threads check size and age at the same time. The
            ' ReleaseLock in the Finally frees the lock whether it is still a reader lock or has
            ' been upgraded to a writer lock.
            _RW1.AcquireReaderLock(System.Threading.Timeout.Infinite)
            datosFichero = New System.IO.FileInfo(nombreFicheroLog)
            If datosFichero.Exists Then
                Dim tamañoFichero As Long
                Dim tamañoMaximo As Long
                Dim FechaDelUltimoAcceso As Date
                Dim DiferenciaDeTiempo As TimeSpan
                Dim diasDesdeUltimoAcceso As Long

                tamañoFichero = datosFichero.Length()
                'Establezco que el tamaño máximo del fichero es de 204800 bytes ó 200 Kb.
                tamañoMaximo = 204800

                'Establezco cuantos días máximo puede estar sin actualizarse, antes de borrarlo.
                'Si hace mas de 90 días que pasó el último mantenimiento movemos el fichero
                FechaDelUltimoAcceso = datosFichero.LastAccessTime()
                DiferenciaDeTiempo = Date.Now() - FechaDelUltimoAcceso
                ' CLng rounds to the nearest whole number instead of truncating, so ages from 89.5
                ' days count as 90. For example, 89.6 days gives 90 and triggers the rotation.
                diasDesdeUltimoAcceso = CLng(DiferenciaDeTiempo.TotalDays())
                'Si el tamaño del log es mayor que el máximo previsto ó
                'si no se ha utilizado desde hace 90 días
                If tamañoFichero >= tamañoMaximo OrElse _
                    diasDesdeUltimoAcceso >= 90 Then
                    ' The upgrade waits until no other thread holds the reader lock, so the copy
                    ' and delete below run without other threads of this application domain
                    ' touching the file.
                    _RW1.UpgradeToWriterLock(System.Threading.Timeout.Infinite)
                    ' Another thread may have rotated the log while this one waited for the writer
                    ' lock; then there is nothing left to rotate.
                    If Not System.IO.File.Exists(nombreFicheroLog) Then Exit Sub
                    'Compruebo si existe el directorio
                    If Not System.IO.Directory.Exists(
                        System.IO.Path.GetDirectoryName(nombreFicheroLog)) Then
                        System.IO.Directory.CreateDirectory(
                            System.IO.Path.GetDirectoryName(nombreFicheroLog))
                    End If

                    'Establezco el nombre del fichero temporal que es el mismo pero con
                    'la extensión BAK
                    nombreTemporal = nombreFicheroLog
                    ' The backup sits next to the log with only the extension changed. For
                    ' example, "Cifra.log_evsatix" becomes "Cifra.bak".
                    nombreTemporal = System.IO.Path.ChangeExtension(nombreTemporal, "bak")
                    ' Overwrites any earlier .bak, so only one backup exists at a time. The
                    ' FileMode.Create below then replaces this copy with the header followed by
                    ' the old lines.
                    System.IO.File.Copy(nombreFicheroLog, nombreTemporal, True)

                    'Extraigo la información del objeto
                    Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                        txtMsg.WriteLine(";Mantenimiento automático del fichero")
                        txtMsg.WriteLine("; * Con fecha " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                        txtMsg.WriteLine("; * Se ha borrado del fichero LOG porque: ")
                        ' When both limits are reached, only the size reason is written to the
                        ' header.
                        If tamañoFichero >= tamañoMaximo Then
                            txtMsg.WriteLine(";Se ha superado el tamaño máximo del fichero")
                            txtMsg.WriteLine("; * El tamaño máximo permitido es de [" & 200 & "] Kb")
                        Else
                            txtMsg.WriteLine(";Se ha superado el tiempo máximo de inactividad permitido")
                            txtMsg.WriteLine("; * Hace [" & diasDesdeUltimoAcceso.ToString(CultureInfo.CurrentCulture) & "] días que no se ha actualizado el fichero. ")
                            txtMsg.WriteLine("; * El numero máximo de días sin actividad permitido es de [" & 90.ToString(CultureInfo.CurrentCulture) & "]  días ")
                        End If

                        txtMsg.WriteLine(";Se ha guardado una copia que será destruida en el próximo mantenimiento automático")
                        txtMsg.WriteLine("; * El nombre de éste fichero BAK es: ")
                        txtMsg.WriteLine("; * : [" & nombreTemporal & "]")
                        txtMsg.WriteLine("; * El nombre del fichero LOG original es: ")
                        txtMsg.WriteLine("; * : [" & nombreFicheroLog & "]")
                        txtMsg.WriteLine("; " & StrDup(70, "-"))
                        txtMsg.WriteLine()
                        datosObjeto = txtMsg.ToString()
                    End Using

                    'Inicializo el nuevo fichero temporal que uso para hacer el backup
                    objFS = New System.IO.FileStream(nombreTemporal,
                                            System.IO.FileMode.Create,
                                            System.IO.FileAccess.Write)
                    objEscritura = New System.IO.StreamWriter(objFS, System.Text.Encoding.Default)
                    'Inicializo el fichero original que voy a vaciar
                    objLecturaFS = New System.IO.FileStream(nombreFicheroLog,
                                                 System.IO.FileMode.Open,
                                                 System.IO.FileAccess.Read)
                    objLectura = New System.IO.StreamReader(objLecturaFS, System.Text.Encoding.Default)
                    'Escribo el texto con los datos en el nuevo fichero
                    objEscritura.WriteLine(datosObjeto)

                    'Ahora vuelco el contenido de la burbuja original en el fichero
                    While objLectura.Peek() <> -1
                        ' ReadLine and WriteLine turn every line ending into Environment.NewLine,
                        ' and the backup always ends with a line break even if the log did not.
                        objEscritura.WriteLine(objLectura.ReadLine())
                    End While

                    'Vuelco los datos finales del buffer del contenido al fichero
                    objEscritura.Flush()

                    'Me aseguro de borrar los accesos al fichero
                    If Not objFS Is Nothing Then
                        ' The writer's buffer was flushed just above. objEscritura is only set to
                        ' Nothing and never disposed, so that flush must stay before the stream is
                        ' closed, or the last lines of the backup are lost.
                        objFS.Flush()
                        objFS.Close()
                        objFS.Dispose()
                        objFS = Nothing
                    End If

                    ' The read stream must be closed before the Delete below, because the open
                    ' handle would make the delete fail.
                    If Not objLecturaFS Is Nothing Then
                        objLecturaFS.Flush()
                        objLecturaFS.Close()
                        objLecturaFS.Dispose()
                        objLecturaFS = Nothing
                    End If
                    If Not objLectura Is Nothing Then
                        objLectura.Close()
                        objLectura.Dispose()
                        objLectura = Nothing
                    End If
                    If Not objEscritura Is Nothing Then
                        objEscritura = Nothing
                    End If

                    'En ésta burbuja voy a borrar el contenido que quiero. Borrándome el
                    'fichero original de la burbuja
                    If System.IO.File.Exists(nombreFicheroLog) Then
                        ' Deleting only after the backup has been fully written and closed means a
                        ' failure at any earlier step leaves the original log in place. The next
                        ' write recreates the file through FileMode.Append.
                        System.IO.File.Delete(nombreFicheroLog)

                    End If

                End If

            End If
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            ' The error is logged to My.Application.Log and rethrown. The Finally still closes the
            ' streams and frees the lock, and the caller's message is never written.
            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                txtMsg.WriteLine("-----------------------------------------------------")
                txtMsg.WriteLine("Clase =" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
                txtMsg.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.WriteLine("MENSAJE DEL SISTEMA: ")
                txtMsg.WriteLine(ex.Message)
                txtMsg.WriteLine()
                txtMsg.Flush()
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                Throw
            End Using
        Finally
            'Me aseguro de borrar los accesos al fichero
            If Not objLecturaFS Is Nothing Then
                objLecturaFS.Flush()
                objLecturaFS.Close()
                objLecturaFS.Dispose()
                objLecturaFS = Nothing
            End If

            If Not objFS Is Nothing Then
                objFS.Flush()
                objFS.Close()
                objFS.Dispose()
                objFS = Nothing
            End If
            If Not objLectura Is Nothing Then
                objLectura.Close()
                objLectura.Dispose()
                objLectura = Nothing
            End If
            If Not objEscritura Is Nothing Then
                objEscritura = Nothing
            End If

            'Libero la variable del objeto
            If Not datosFichero Is Nothing Then
                datosFichero = Nothing
            End If

            'Me aseguro de liberar el bloqueo 
            _RW1.ReleaseLock()
        End Try


    End Sub

#End Region

#Region "ProcesoEscribirLogEnElFichero"

    ''' <summary>
    ''' Proceso de escritura del Log en el fichero correspondiente
    ''' </summary>
    ''' <param name="nombreFicheroLog">Nombre del fichero físico</param>
    ''' <param name="mensajeLog">Mensaje a escribir en el log</param>
    Private Shared Sub ProcesoEscribirLogEnElFichero(ByVal nombreFicheroLog As String,
                                                     ByVal mensajeLog As String)

        'Inicializo los objetos de escritura
        Dim objFicheroStream As System.IO.FileStream = Nothing
        Dim objFicheroStreamWriter As System.IO.StreamWriter = Nothing

        Try
            'Me bloqueo para escribir
            _RW1.AcquireWriterLock(System.Threading.Timeout.Infinite)
            ' Append creates the file when it is missing, which is how a new log starts after a
            ' rotation. The folder must already exist, or this throws.
            objFicheroStream = New System.IO.FileStream(nombreFicheroLog, System.IO.FileMode.Append, System.IO.FileAccess.Write)
            objFicheroStreamWriter = New System.IO.StreamWriter(objFicheroStream, System.Text.Encoding.Default)
            'Escribo en el fichero, el contenido de ésta clase
            objFicheroStreamWriter.Write(mensajeLog)

            'si la cadena no acaba en un intro, añado una.
            If (Not mensajeLog.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture)) Then
                ' A line break is added only when the message lacks one. For example, "abc" is
                ' stored as "abc" plus CrLf, while "abc" plus CrLf is stored unchanged. Several
                ' trailing breaks are all kept.
                objFicheroStreamWriter.WriteLine()
            End If
            ' Flushing and closing inside the lock means the text is on disk before another thread
            ' can append or rotate.
            objFicheroStreamWriter.Flush()
            objFicheroStream.Flush()
            objFicheroStreamWriter.Close()
            objFicheroStream.Close()
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            ' Logs and rethrows. The Finally still releases the writer lock.
            Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)
                txtMsg.WriteLine("-----------------------------------------------------")
                txtMsg.WriteLine("Clase =" & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)
                txtMsg.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString(CultureInfo.CurrentCulture))
                txtMsg.WriteLine("MENSAJE DEL SISTEMA: ")
                txtMsg.WriteLine(ex.Message)
                txtMsg.WriteLine()
                txtMsg.Flush()
                My.Application.Log.WriteEntry(txtMsg.ToString, TraceEventType.Error)
                Throw
            End Using
        Finally
            'libero la variable del objeto
            If Not objFicheroStreamWriter Is Nothing Then
                ' After the Close above, Dispose has nothing left to do. These calls cover the
                ' path where an exception skipped the Close.
                objFicheroStreamWriter.Dispose()
                objFicheroStreamWriter = Nothing
            End If

            If Not objFicheroStream Is Nothing Then
                objFicheroStream.Dispose()
                objFicheroStream = Nothing
            End If

            'me aseguro de liberar el bloqueo
            _RW1.ReleaseWriterLock()
        End Try

    End Sub

#End Region

#Region "ProcesoMensajeDeAvisoEscrituraLog"

    ''' <summary>
    ''' Proceso emisor del mensaje de aviso de escritura del Log
    ''' </summary>
    Private Shared Sub ProcesoMensajeDeAvisoEscrituraLog()
        'mensaje de aviso al estar finalizado el fichero de log
        MessageBox.Show("Se ha escrito un mensaje en el fichero LOG", "Fichero LOG",
                       MessageBoxButtons.OK, MessageBoxIcon.Information,
                       MessageBoxDefaultButton.Button1,
                       MessageBoxOptions.DefaultDesktopOnly)
    End Sub

#End Region

#End Region

#Region "Constructores"

    ''' <summary>
    ''' Constructor para el uso del Log (activo)
    ''' </summary>
    ''' <param name="pValorApplicationExecutablePath">valor de Application.ExecutablePath</param>
    ''' <param name="pVersionProgramaEjecutable">Versión del Programa Ejecutable</param>
    Public Sub New(ByVal pValorApplicationExecutablePath As String,
                   ByVal pVersionProgramaEjecutable As String)
        ' Both values are validated through the private setters before the file name is built, so
        ' an invalid argument throws before any folder is created.
        Me.ValorApplicationExecutablePath = pValorApplicationExecutablePath
        Me.ValorVersionApplication = pVersionProgramaEjecutable
        ' The file name, and its folder, are fixed here. Instance writes never rebuild them, so a
        ' folder removed later is not recreated through this instance.
        _NombreCompetoFicheroLog = ProcesoMontarNombreFicheroLog(ValorApplicationExecutablePath,
                                                                 ValorVersionApplication)
    End Sub


    ''' <summary>
    ''' Constructor para el uso del Log
    ''' </summary>
    ''' <param name="pValorApplicationExecutablePath">valor de Application.ExecutablePath</param>
    ''' <param name="pVersionProgramaEjecutable">Versión del Programa Ejecutable</param>
    ''' <param name="pEmitirMensajeAvisoAlEscribirFichero">Emitir un mensaje de aviso al escribir en el fichero</param>
    Public Sub New(ByVal pValorApplicationExecutablePath As String,
                   ByVal pVersionProgramaEjecutable As String,
                   ByVal pEmitirMensajeAvisoAlEscribirFichero As Boolean)

        ' The chained constructor validates and creates the folder before the extra options are
        ' applied.
        Call Me.New(pValorApplicationExecutablePath, pVersionProgramaEjecutable)
        EmitirMensajeAvisoAlEscribirFichero = pEmitirMensajeAvisoAlEscribirFichero

    End Sub

    ''' <summary>
    ''' Constructor para el uso del Log
    ''' </summary>
    ''' <param name="pValorApplicationExecutablePath">valor de Application.ExecutablePath</param>
    ''' <param name="pVersionProgramaEjecutable">Versión del Programa Ejecutable</param>
    ''' <param name="pEmitirMensajeAvisoAlEscribirFichero">Emitir un mensaje de aviso al escribir en el fichero</param>
    ''' <param name="pEnabled">Log activado</param>
    Public Sub New(ByVal pValorApplicationExecutablePath As String,
                   ByVal pVersionProgramaEjecutable As String,
                   ByVal pEmitirMensajeAvisoAlEscribirFichero As Boolean,
                   ByVal pEnabled As Boolean)

        Call Me.New(pValorApplicationExecutablePath, pVersionProgramaEjecutable)
        EmitirMensajeAvisoAlEscribirFichero = pEmitirMensajeAvisoAlEscribirFichero
        Enabled = pEnabled

    End Sub

#Region "Write"

    ''' <summary>
    ''' Escribir el texto del mensaje en el log
    ''' </summary>
    ''' <param name="pTextoDelMensaje">mensaje para grabar</param>
    ''' <remarks>
    ''' Cuando se escribe el mensaje dentro del fichero LOG, se emite
    ''' un mensaje de aviso. El fichero será movido a una ubicación
    ''' de backup; que se generará dentro de la carpeta del Fichero LOG
    ''' </remarks>
    Public Sub Write(ByVal pTextoDelMensaje As String)

        ' An empty message or a disabled log does nothing at all: no rotation, no write and no
        ' notice.
        If (Not String.IsNullOrEmpty(pTextoDelMensaje) AndAlso Enabled) Then

            ' Maintenance runs before the write, so after a rotation the new message lands in the
            ' fresh file rather than in the backup. Each step takes the lock separately, so
            ' another thread's message can fall between them.
            ProcesoMantenimientoFichero(GetNombreCompetoFicheroLog)
            'como no hay exclusión, lo escribo en el fichero
            ProcesoEscribirLogEnElFichero(GetNombreCompetoFicheroLog, pTextoDelMensaje)
            'mensaje de aviso al estar finalizado el fichero de log
            If EmitirMensajeAvisoAlEscribirFichero Then
                ' Shown after the file lock is released, so other threads can keep logging while
                ' this box blocks the calling thread. No owner window is passed.
                ProcesoMensajeDeAvisoEscrituraLog()
            End If

        End If

    End Sub


    Public Shared Sub Write(ByVal pValorApplicationExecutablePath As String,
                            ByVal pVersionProgramaEjecutable As String,
                            ByVal pTextoDelMensaje As String)

        Try
            ' Delegates with the notice turned off.
            Call Write(pValorApplicationExecutablePath, pVersionProgramaEjecutable,
                       pTextoDelMensaje, False)
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            ' A bare Throw rethrows the exception unchanged.
            Throw
        End Try

    End Sub

    Public Shared Sub Write(ByVal pValorApplicationExecutablePath As String,
                ByVal pVersionProgramaEjecutable As String,
                ByVal pTextoDelMensaje As String,
                ByVal pMensajeAvisoEscrituraFichero As Boolean)

        Dim nombreCompetoFicheroLog As String

        Try
            ' The arguments are checked before the empty-message test, so bad paths throw even
            ' when there is nothing to write. The instance Write skips empty messages without any
            ' check.
            ControlParametroApplicationExecutablePath(pValorApplicationExecutablePath)
            ControlParametroVersionProgramaEjecutable(pVersionProgramaEjecutable)

            If String.IsNullOrEmpty(pTextoDelMensaje) Then
                Exit Sub
            End If
            'montar nombreCompletoFicheroLog
            nombreCompetoFicheroLog = ProcesoMontarNombreFicheroLog(pValorApplicationExecutablePath,
                                                                    pVersionProgramaEjecutable)
            'mantenimiento del fichero
            ProcesoMantenimientoFichero(nombreCompetoFicheroLog)
            'como no hay exclusión, lo escribo en el fichero
            ProcesoEscribirLogEnElFichero(nombreCompetoFicheroLog, pTextoDelMensaje)
            'mensaje de aviso al estar finalizado el fichero de log
            If pMensajeAvisoEscrituraFichero Then
                ProcesoMensajeDeAvisoEscrituraLog()
            End If
            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "GetRutaFicheroLog"

    ''' <summary>
    ''' Devuelve la ruta donde está el fichero Log
    ''' </summary>
    ''' <returns>String.Empty si hubiera alguna circunstancia (no lo espera como correcto)</returns>
    Public Shared Function GetRutaFicheroLog(
        ByVal pValorApplicationExecutablePath As String,
        ByVal pVersionProgramaEjecutable As String) As String

        Try
            ' Same checks as Write. Building the name also creates the folder, so asking for the
            ' path has that side effect.
            ControlParametroApplicationExecutablePath(pValorApplicationExecutablePath)
            ControlParametroVersionProgramaEjecutable(pVersionProgramaEjecutable)

            Dim ruta As String = String.Empty
            Dim nombreCompetoFicheroLog As String =
                    ProcesoMontarNombreFicheroLog(pValorApplicationExecutablePath,
                                                  pVersionProgramaEjecutable)

            If Not String.IsNullOrEmpty(nombreCompetoFicheroLog) Then
                ruta = Path.GetDirectoryName(nombreCompetoFicheroLog)
            End If

            Return ruta

            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Devuelve la ruta donde está el fichero Log (sin estar controlando ApplicationExecutablePath)
    ''' </summary>
    ''' <returns>String.Empty si hubiera alguna circunstancia (no lo espera como correcto)</returns>
    Public Function GetRutaFicheroLog() As String

        Try

            Dim ruta As String = String.Empty
            ' Uses the name fixed by the constructor, with no validation and no folder creation.
            If Not String.IsNullOrEmpty(Me.GetNombreCompetoFicheroLog) Then
                ruta = Path.GetDirectoryName(Me.GetNombreCompetoFicheroLog)
            End If

            Return ruta

            'Según la linea 63 de buenas prácticas:
            '	Arrojar excepciones en lugar de mostrar mensajes de errores.
            '	Los mensajes de error generalmente no facilitan toda la información que dispone el
            'sistema del error y la acción del usuario no puede especificarse con exactitud.
        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "Test"

    ''' <summary>
    ''' Realizar una prueba del control de excepciones
    ''' </summary>
    Private Shared Function TestLog() As String

        Using txtMsg As New StringWriter(CultureInfo.CurrentCulture)

            Try
                ' i cycles from 1 to 10 and is cast to TraceEventType for each message.
                Dim ob As New UnMensaje, i As Integer = 0
                Dim j As Integer
                For j = 1 To 50
                    ob.Clear()
                    i += 1
                    ' After 10, i restarts at 1, so j = 11 uses 1.
                    If i > 10 Then

                        i = 1

                    End If
                    ob.Write(" mensaje " & j.ToString(CultureInfo.CurrentCulture),
                             CType(i, TraceEventType))

                    ' Each static call validates, rebuilds the name and runs maintenance, so this
                    ' loop can trigger a rotation in the middle of the run.
                    Log.Write(Application.ExecutablePath,
                              Application.ProductVersion,
                              ob.ToString)
                    txtMsg.WriteLine(ob.ToString)
                Next


                Dim objLog = New Log(Application.ExecutablePath,
                                     Application.ProductVersion)
                Dim k As Integer
                For k = 50 To 100

                    ob.Clear()
                    ob.Write(" mensaje " & k.ToString(CultureInfo.CurrentCulture))

                    objLog.Write(ob.ToString)
                    txtMsg.WriteLine(ob.ToString)

                Next


                Dim k1 As Integer
                For k1 = 110 To 120

                    ob.Clear()
                    ' Messages that already end with one line break check that no extra break is
                    ' added.
                    ob.Write(" mensaje (1) CrLf " & k1.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine)

                    objLog.Write(ob.ToString)
                    txtMsg.WriteLine(ob.ToString)

                Next

                Dim k2 As Integer
                For k2 = 140 To 150

                    ob.Clear()
                    ' Two trailing line breaks must both be kept as written.
                    ob.Write(" mensaje (2) CrLf " & k2.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine & System.Environment.NewLine)

                    objLog.Write(ob.ToString)
                    txtMsg.WriteLine(ob.ToString)

                Next

                Dim k3 As Integer
                For k3 = 160 To 160

                    ob.Clear()
                    ' Three trailing line breaks must all be kept as written.
                    ob.Write(" mensaje (3) CrLf " & k3.ToString(CultureInfo.CurrentCulture) & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine)

                    objLog.Write(ob.ToString)
                    txtMsg.WriteLine(ob.ToString)

                Next
                'verificamos un posible fallo en el vertical Tab
                ob.Clear()
                ob.TraceEventType = TraceEventType.Verbose
                ob.Write(" Inicio Prueba de cadenas llenas de saltos de línea ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                Dim k4 As Integer
                For k4 = 170 To 180

                    ob.Clear()
                    ' A message made only of line breaks is not empty, so Write logs it.
                    ob.Write(System.Environment.NewLine & System.Environment.NewLine &
                             System.Environment.NewLine)

                    objLog.Write(ob.ToString)
                    txtMsg.Write(ob.ToString)

                Next

                ob.Clear()
                ob.TraceEventType = TraceEventType.Verbose
                ob.Write(" Final  Prueba de cadenas llenas de saltos de línea ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)


                'Critical, una excepción de alto nivel que requiere bastante urgencia capturar.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Critical
                ob.Write(" mensaje Critical ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Error, un error.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Error
                ob.Write(" mensaje Error ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Información, sólo el mero aviso de la ocurrencia de un evento congruente en la línea temporal
                ob.Clear()
                ob.TraceEventType = TraceEventType.Information
                ob.Write(" mensaje Información ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Resume, trace event type Resume.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Resume
                ob.Write(" mensaje Resume ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)


                'Start, trace event type Start.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Start
                ob.Write(" mensaje Start ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Stop, trace event type Stop.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Stop
                ob.Write(" mensaje Stop ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Suspend, trace event type Suspend.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Suspend
                ob.Write(" mensaje Suspend ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Transfer, trace event type Transfer.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Transfer
                ob.Write(" mensaje Transfer ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Verbose, trace event type Verbose.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Verbose
                ob.Write(" mensaje Verbose ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)


                'Warning, trace event type Warning.
                ob.Clear()
                ob.TraceEventType = TraceEventType.Warning
                ob.Write(" mensaje Warning ")
                objLog.Write(ob.ToString)
                txtMsg.WriteLine(ob.ToString)

                'Según la linea 63 de buenas prácticas:
                '	Arrojar excepciones en lugar de mostrar mensajes de errores.
                '	Los mensajes de error generalmente no facilitan toda la información que dispone el
                'sistema del error y la acción del usuario no puede especificarse con exactitud.
            Catch ex As Exception
                ' Exceptions are appended to the returned text instead of being thrown, so the
                ' caller sees the messages and the failure together.
                txtMsg.WriteLine(ex.ToString)
            End Try

            txtMsg.Flush()
            Return txtMsg.ToString

        End Using

    End Function

#End Region

#End Region

End Class
End Namespace
