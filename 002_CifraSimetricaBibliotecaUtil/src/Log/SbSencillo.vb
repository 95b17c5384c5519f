Option Explicit On
Option Strict On

Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Imports System.IO
Imports System.Text


Namespace Log

#Region "SbSencillo"

    ''' <summary>
    ''' Un "Stringbuilder" sencillo que agrega sólo "Timestamp"
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()>
    Public Class SbSencillo
        Implements IDisposable
        Implements ICloneable
        Implements ISbSencillo

#Region "Disposable"

#Region "Fields"

        ''' <summary>
        ''' The handlers are not serialized, so LogClone works whoever listens.
        ''' </summary>
        <NonSerialized()>
        Public Event Disposed As EventHandler(Of EventArgs)

        Private _disposedValue As Boolean

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Determina si un objeto ha sido liberado totalmente de su memoria
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public ReadOnly Property IsDisposed As Boolean
            Get
                Return _disposedValue
            End Get
        End Property

#End Region

#Region "Invocador"

        ''' <summary>
        ''' Invocador del evento de liberación de recursos
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub OnDisposed()

            ' Raising the event with no subscribers does nothing. Handlers run synchronously on
            ' the calling thread.
            RaiseEvent Disposed(Me, New EventArgs())

        End Sub

#End Region

#Region "Liberación"

        ''' <summary>
        ''' Libera los recursos de la instancia y deja sus valores en su estado inicial
        ''' </summary>
        ''' <param name="disposing"></param>
        ''' <remarks></remarks>
        Protected Overridable Sub Dispose(disposing As Boolean)

            If Not _disposedValue Then

                ' After this, LogToString returns an empty string and AppendLineBloqueada stores
                ' nothing.
                If _SB IsNot Nothing Then

                    _SB = Nothing

                End If

                _bloqueoProcesosEscritura = False
                ' Dispose sets the separator to NullChar, while LogReset sets it back to "|".
                _caracterSeparador = ControlChars.NullChar
                _incluirFechaCompletaEncadaLinea = False
                _incluirTraceEventTypeEncadaLinea = False
                _semaforoInicioLineaEncendido = False
                _elMensajeEsUnError = False

                ' Inside the guard, Disposed is raised only on the first call to Dispose.
                Me.OnDisposed()

            End If

            _disposedValue = True

        End Sub

        ''' <summary>
        ''' Libera los recursos de la instancia
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Dispose() Implements IDisposable.Dispose

            Dispose(True)
            ' This does no finalization work itself. It marks the object so that no finalizer runs
            ' for it.
            GC.SuppressFinalize(Me)

        End Sub

#End Region

#End Region

#Region "Evento"

        ''' <summary>
        ''' The handlers are not serialized, so a clone made by LogClone starts with no LogChanged
        ''' subscribers.
        ''' </summary>
        <NonSerialized()>
        Public Event LogChanged As EventHandler(Of EventArgs) Implements ISbSencillo.LogChanged

        ''' <summary>
        ''' Invocador de evento que indica que se ha modificado el objeto (por ahora cuando se agrega un nuevo dato)
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub OnLogChanged()

            RaiseEvent LogChanged(Me, New EventArgs())

        End Sub

#End Region

#Region "Campos"

        ''' <summary>
        ''' Determina si el ultimo mensaje (WriteLine) que se ha insertado, representa un error
        ''' </summary>
        ''' <remarks></remarks>
        Private _elMensajeEsUnError As Boolean

        ''' <summary>
        ''' El objeto de representación de texto permanente 
        ''' </summary>
        ''' <remarks>
        ''' Aun cuando esta condenado a vagar de una "instancia a otra", ya que es "serializable",
        ''' V. No_Serialized_as_ByVal_object_sample.vb
        ''' </remarks>
        Private _SB As StringBuilder = Nothing

        Private _bloqueoProcesosEscritura As Boolean


        ''' <summary>
        ''' "|" is the separator that LogReset also sets back.
        ''' </summary>
        Private _caracterSeparador As Char = "|"c

        Private _incluirFechaCompletaEncadaLinea As Boolean = False

        Private _incluirTraceEventTypeEncadaLinea As Boolean = False

#Region "Objetos de bloqueo"

        ''' <summary>
        ''' Each instance has its own lock objects, and both locked appends take the same one, so
        ''' locked writes to one builder exclude each other.
        ''' </summary>
        Private _appendLineBloqueadaLock As New Object()

        Private _appendBloqueadaLock As New Object()

#End Region

        ''' <summary>
        ''' This is True from LogWriteInicioLinea, or the first LogWrite, until LogWriteFinalLinea.
        ''' LogWriteLine and LogWriteInicioLinea end an open line before starting their own.
        ''' </summary>
        Private _semaforoInicioLineaEncendido As Boolean


#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Determina si el ultimo mensaje (WriteLine) que se ha insertado, representa un error
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property LogIsMensajeUnError As Boolean Implements ISbSencillo.LogIsMensajeUnError
            Get
                Return _elMensajeEsUnError
            End Get
            Set(value As Boolean)
                _elMensajeEsUnError = value
            End Set
        End Property

        ''' <summary>
        ''' Concesión del control total del "StringBuilder"
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' Lo protejo de canallas que "abusan" de esta clase y acceden DIRECTAMENTE AL OBJETO
        ''' StringBuilder, sin que ésta última se entere "de la misa a la mitad".
        ''' 
        ''' LO ANOTO COMO "EN DEFENSA PROPIA".
        ''' </remarks>
        Protected Property LogAccesoObjetoStringBuilder As StringBuilder
            Get
                ' Writing through this builder bypasses the write lock and does not raise
                ' LogChanged.
                Return _SB
            End Get
            Set(value As StringBuilder)
                _SB = value
            End Set
        End Property

        ''' <summary>
        ''' Determina si las operaciones se bloquean para salvaguarda de la integridad del hilo de lectura
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>
        ''' Lo inicializo como desbloqueado, pue behavior default, pa' que no me act, digo
        ''' </remarks>
        Public Property LogBloquearProcesosEscritura As Boolean
            Get
                Return _bloqueoProcesosEscritura
            End Get
            Set(ByVal value As Boolean)
                _bloqueoProcesosEscritura = value
            End Set
        End Property

        ''' <summary>
        ''' El caracter separador para los terminos del "Log"
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>
        ''' NOTA: Está inicializado en la sentencia del campo "_caracterSeparador", 
        ''' CON EL MISMO VALOR QUE AQUI, PERO LA CLASE LO HA "OLVIDADO", PORLO CUAL
        ''' TAMPOCO SALDRA BIEN EL EMPEÑO DE RE-INICIALIZARLO.
        ''' Y esto me ha costado trabajooooooooooo
        ''' </remarks>
        Public Property LogCaracterSeparador As Char
            Get
                Return _caracterSeparador
            End Get
            Set(ByVal value As Char)
                _caracterSeparador = value
            End Set
        End Property

        Public Property LogIncluirFechaEncadaLinea As Boolean
            Get
                Return _incluirFechaCompletaEncadaLinea
            End Get
            Set(value As Boolean)
                _incluirFechaCompletaEncadaLinea = value
            End Set
        End Property

        Public Property LogIncluirTraceEventTypeEncadaLinea As Boolean
            Get
                Return _incluirTraceEventTypeEncadaLinea
            End Get
            Set(value As Boolean)
                _incluirTraceEventTypeEncadaLinea = value
            End Set
        End Property

#End Region

#Region "Métodos de construcción"

        ''' <summary>
        ''' El constructor estándar
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

            MyBase.New()

            ' The initial capacity is 256 characters, and the builder grows as text is appended.
            _SB = New StringBuilder(256)

            LogIsMensajeUnError = False
            LogIncluirFechaEncadaLinea = False
        End Sub

        ''' <summary>
        ''' Sobrecarga, permite definir de inmediato si se implementará o no la fecha junto el mensaje 
        ''' </summary>
        ''' <param name="incluirFechaEnTexto">Si True, implementa fecha y hora UTC cada vez que se agrega una línea;
        ''' por el contrario, es False, no se implementan.
        ''' </param>
        ''' <remarks></remarks>
        Public Sub New(incluirFechaEnTexto As Boolean)

            ' Calling the standard constructor first ensures the buffer exists before the date
            ' flag is applied.
            Me.New()

            _incluirFechaCompletaEncadaLinea = incluirFechaEnTexto

        End Sub

        ''' <summary>
        ''' Sobrecarga, copia los datos de <paramref name="objCopy"/> al objeto que se inicializa.
        ''' </summary>
        ''' <param name="objCopy">Una instancia de la clase desde la cual se copian los datos</param>
        ''' <remarks></remarks>
        ''' <exception cref="ArgumentNullException">En caso de que <paramref name="objCopy"/> recibido
        ''' sea <c>Nothing</c></exception>
        Public Sub New(objCopy As SbSencillo)

            MyBase.New()

            If objCopy Is Nothing Then

                Throw New ArgumentNullException("objCopy", "El objeto recibido en el constructor copia tiene un valor Nothing")

            End If

            _appendBloqueadaLock = New Object()
            _appendLineBloqueadaLock = New Object()

            _bloqueoProcesosEscritura = objCopy._bloqueoProcesosEscritura
            _caracterSeparador = objCopy._caracterSeparador
            _incluirFechaCompletaEncadaLinea = objCopy._incluirFechaCompletaEncadaLinea
            _incluirTraceEventTypeEncadaLinea = objCopy._incluirTraceEventTypeEncadaLinea
            ' The open-line flag is copied too, so the copy can continue a partial line the source
            ' started.
            _semaforoInicioLineaEncendido = objCopy._semaforoInicioLineaEncendido

            _elMensajeEsUnError = objCopy._elMensajeEsUnError

            ' Only the text and the settings are copied. Event subscribers are not copied, and the
            ' new instance gets its own builder.
            If objCopy._SB Is Nothing Then

                _SB = New StringBuilder(256)

            Else

                'Texto actual en el buffer (podría ser empty)
                Dim textoParaCopiar As String = objCopy._SB.ToString()

                If textoParaCopiar.Length = 0 Then

                    _SB = New StringBuilder(256)

                Else

                    ' Built from the string, the builder's capacity is sized to the copied text.
                    ' An empty source instead gets the standard 256.
                    _SB = New StringBuilder(textoParaCopiar)

                End If

            End If

        End Sub

#End Region

#Region "Rol de clase"

        ''' <summary>
        ''' Responsable de la liberación de recursos "tomados" por la instancia, y de "re-poner la casa en orden".
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LogReset()

            ' A new builder replaces the old one instead of clearing it, so its capacity goes back
            ' to 256. All settings return to their field defaults, with the separator back to "|".
            _SB = New StringBuilder(256)

            _caracterSeparador = "|"c

            _bloqueoProcesosEscritura = False
            _incluirFechaCompletaEncadaLinea = False
            _incluirTraceEventTypeEncadaLinea = False

            _semaforoInicioLineaEncendido = False

            _elMensajeEsUnError = False

            Me.OnLogChanged()

        End Sub

        ''' <summary>
        ''' Limpia el log actual (<c>StringBuilder</c>) y re-inicializa el string con el que se va a mostrar el log.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub LogClear() Implements ISbSencillo.LogClear

            ' After clearing, the buffer holds a single newline, so LogToString returns
            ' Environment.NewLine rather than an empty string. The separator and stamp settings
            ' are kept, and _SB must not be Nothing.
            _SB.Clear()
            _SB.AppendLine()

            OnLogChanged()

        End Sub

        ''' <summary>
        ''' Retorna el texto actual del log
        ''' </summary>
        ''' <returns>Un <c>String</c> con el texto actual del log</returns>
        ''' <remarks>
        ''' Devuelve una cadena que representa el objeto actual.
        ''' </remarks>
        Public Function LogToString() As String Implements ISbSencillo.LogToString

            ' This is Nothing only after Dispose, or after the protected setter assigns Nothing.
            If _SB Is Nothing Then

                Return String.Empty

            End If

            Return _SB.ToString

        End Function

#End Region

#Region "Rol de control"

#Region "senderos de escritura"

        ''' <summary>
        ''' Vuelca Datos UTC
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetFechaUtc() As String

            ' The "u" pattern does not convert to UTC by itself, which is why ToUniversalTime
            ' comes first. It always yields the fixed 20-character form yyyy-MM-dd HH:mm:ssZ in
            ' any culture. With the leading space and the -21 width the result is 22 characters,
            ' so every stamp has the same length.
            Return String.Format(CultureInfo.CurrentCulture, " {0,-21}", DateTime.Now.ToUniversalTime().ToString("u", CultureInfo.CurrentCulture))

        End Function

        ''' <summary>
        ''' Un Formateador sencillo para el TraceEventType
        ''' </summary>
        ''' <param name="tipo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Shared Function GetTextoTraceEventType(tipo As TraceEventType) As String

            ' Zero is not a named TraceEventType member, since Critical is 1. An unset or default
            ' value is therefore printed as Warning instead of the digit 0.
            If tipo = 0 Then

                Return String.Format(CultureInfo.CurrentCulture, "{0,-11}", TraceEventType.Warning.ToString)

            End If

            ' A width of 11 fits "Information", the longest member name, so the separators line up
            ' across lines. A value outside the enum prints as its number.
            Return String.Format(CultureInfo.CurrentCulture, "{0,-11}", tipo.ToString)

        End Function

        ''' <summary>
        ''' Prepara datos anteriores al mensaje
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function getPrefijo(tipo As TraceEventType) As String

            Dim prefijo As String = String.Empty

            If Me.LogIncluirFechaEncadaLinea AndAlso Me.LogIncluirTraceEventTypeEncadaLinea Then

                ' A line with both stamps starts with " <20-char date>  | Warning     | ". That is
                ' the 22-character date field, the separator with a space on each side, the
                ' 11-character type, then the separator again.
                prefijo = String.Format(CultureInfo.CurrentCulture,
                                                "{0} {1} {2} {1} ",
                                                GetFechaUtc(),
                                                _caracterSeparador,
                                                GetTextoTraceEventType(tipo)
                                                )

            End If

            ' The three conditions exclude each other. With both flags False the prefix stays
            ' empty.
            If Me.LogIncluirFechaEncadaLinea AndAlso Not Me.LogIncluirTraceEventTypeEncadaLinea Then

                prefijo = String.Format(CultureInfo.CurrentCulture, "{0} {1} ", GetFechaUtc(), _caracterSeparador)

            End If

            If Not Me.LogIncluirFechaEncadaLinea AndAlso Me.LogIncluirTraceEventTypeEncadaLinea Then

                prefijo = String.Format(CultureInfo.CurrentCulture, "{0} {1} ", GetTextoTraceEventType(tipo), _caracterSeparador)

            End If

            Return prefijo

        End Function

        ''' <summary>
        ''' Agrega una nueva linea, si es necesario, agregando un "TimeStamp" antes de "escribir el texto recibido.
        ''' </summary>
        ''' <param name="texto">El texto que se desea adicionar al "Log"</param>
        ''' <param name="tipo">El tipo de datos que se escribe</param>
        ''' <returns>
        ''' <para>Retorna un texto con la estructura utilizada para "dejar" el texto en el Log, pero no lo
        ''' "deja" en este.</para>
        ''' <para>Implementa un manejador de secciones criticas "in house"</para>
        ''' </returns>
        ''' <remarks>
        ''' Pa'l users: Implementa un timestamp para el texto que se manda a mostrar en el objeto destino, pero NO EN EL LOG en si
        ''' </remarks>
        Public Function LogWriteLine(ByVal texto As String, ByVal tipo As TraceEventType) As String

            ' Empty or Nothing text writes nothing, leaves an open partial line open and raises no
            ' LogChanged. Only a bare newline is returned.
            If String.IsNullOrEmpty(texto) Then

                Return Environment.NewLine

            End If

            'Si el "flag" de inicio de línea está encendido, apaga una línea antes de "escribir lo que se pide".
            If _semaforoInicioLineaEncendido Then

                ' An open partial line is ended first, so the new line never runs on after the
                ' fragments already written.
                Me.LogWriteFinalLinea()

            End If

            Dim encabezadoString As String = getPrefijo(tipo) & texto

            AppendLineBloqueada(encabezadoString)

            ' The returned string matches the line as appended, because AppendLine also ends it
            ' with Environment.NewLine. When the builder is Nothing, nothing is stored but the
            ' formatted line is still returned.
            Return encabezadoString & Environment.NewLine

        End Function

        ''' <summary>
        ''' Agrega un texto al "Log", sin "TimeStamp"
        ''' </summary>
        ''' <param name="texto">El texto que se desea incluir en el "log"</param>
        ''' <remarks></remarks>
        Public Function LogWriteLine(ByVal texto As String) As String Implements ISbSencillo.LogWriteLine

            Return LogWriteLine(texto, TraceEventType.Verbose)

        End Function

        ''' <summary>
        ''' "Línea de escritura bloqueada" de "Log", sin "TimeStamp"
        ''' </summary>
        ''' <param name="texto">La información que se desea adicionar al "Log"</param>
        ''' <remarks>
        ''' <seealso cref="http://msdn.microsoft.com/en-us/library/x13ttww7.aspx">Locktaken</seealso>
        ''' </remarks>
        Private Sub AppendLineBloqueada(ByVal texto As String)

            If _SB IsNot Nothing Then

                ' The flag is read on every append, so changing it affects only appends made
                ' afterwards.
                If _bloqueoProcesosEscritura Then

                    SyncLock _appendBloqueadaLock
                        _SB.AppendLine(texto)
                    End SyncLock

                Else

                    _SB.AppendLine(texto)

                End If

                Me.OnLogChanged()

            End If

        End Sub

        ''' <summary>
        ''' Agrega el inicio de una nueva linea (agrega un timestamp)
        ''' </summary>
        ''' <remarks>
        ''' Para efectos de borrar una línea en el "Log" (Textbox "vigilante"), DEBE utilizar LogWriteFinalLinea,
        ''' de otro modo la base de textos fuente se va a DEGRADAR con el paso del tiempo.
        ''' </remarks>
        Public Sub LogWriteInicioLinea()

            LogWriteInicioLinea(TraceEventType.Verbose)

        End Sub


        ''' <summary>
        ''' Agrega el inicio de una nueva linea (agrega un timestamp)
        ''' </summary>
        ''' <param name="tipo"></param>
        ''' <remarks>
        ''' Para efectos de borrar una línea en el "Log" (Textbox "vigilante"), DEBE utilizar LogWriteFinalLinea,
        ''' de otro modo la base de textos fuente se va a DEGRADAR con el paso del tiempo.
        ''' </remarks>
        Public Sub LogWriteInicioLinea(tipo As TraceEventType)

            'Si el "flag" de inicio de línea está encendido, apaga una línea antes de "escribir lo que se pide".
            If _semaforoInicioLineaEncendido Then

                ' After this call the flag is False, so the check below always passes and a new
                ' prefix is written.
                Me.LogWriteFinalLinea()

            End If

            'Si el "flag" de inicio de línea está apagado, implementa un "timestamp" y "lo enciende".
            If Not _semaforoInicioLineaEncendido Then

                'Agrega info preliminar (prefijo)
                AppendBloqueada(getPrefijo(tipo))

                'Sugerencia: Pone "Flag" de "Visita a sección crítica 'LogWrite con flag de inicio de línea'"
                _semaforoInicioLineaEncendido = True

            End If


        End Sub

        ''' <summary>
        ''' Agrega la información indicada, sin crear nueva línea, <b>YA CON VALOR "Verbose"</b>
        ''' </summary>
        ''' <param name="texto">Dato que se desea agregar en el "Log"</param>
        ''' <remarks>
        ''' Para efectos de borrar una línea en el "Log" (Textbox "vigilante"), DEBE utilizar LogWriteFinalLinea,
        ''' de otro modo la base de textos fuente se va a DEGRADAR con el paso del tiempo.
        ''' </remarks>
        Public Sub LogWrite(ByVal texto As String)

            ' A fragment written with no open line first opens one with a Verbose prefix, so
            ' fragments are never appended without a prefix.
            If Not _semaforoInicioLineaEncendido Then

                'Si no hay marcador inicio de línea está activo, lo re-activa.
                Me.LogWriteInicioLinea()

            End If

            ' Each fragment ends in exactly one trailing space: "uno" is stored as "uno ", and
            ' "uno " is kept as it is. The text must not be Nothing, because EndsWith is called on
            ' it.
            If texto.EndsWith(" ", StringComparison.CurrentCulture) Then

                AppendBloqueada(texto)

            Else

                AppendBloqueada(texto & " ")

            End If

        End Sub

        ''' <summary>
        ''' Agrega un "fin de línea", ya que por ahora el manejo del buffer lo hago YO (ISbSencillo)
        ''' </summary>
        ''' <remarks>
        ''' Para efectos de borrar una línea en el "Log" (Textbox "vigilante"), DEBE utilizar LogWriteFinalLinea,
        ''' de otro modo la base de textos fuente se va a DEGRADAR con el paso del tiempo.
        ''' </remarks>
        Public Sub LogWriteFinalLinea()

            ' This does nothing when no line is open, so repeated calls never add blank lines.
            If _semaforoInicioLineaEncendido Then

                'Debe agregar el fin-de-linea directamente en la implementación del método, porque es un procedimiento unico para disparar el evento.

                'Concreta, pues, el final de linea...,
                AppendBloqueada(Environment.NewLine)

                'pone la marca de "Salida de sección crítica 'LogWrite con flag de inicio de línea'" (fin de linea VA)
                _semaforoInicioLineaEncendido = False

            End If

        End Sub

        ''' <summary>
        ''' Para acceder a sección crítica sencilla (corta, corta corta corta), que no requiere re-entrada
        ''' </summary>
        ''' <param name="texto"></param>
        ''' <remarks>La siguiente implementación, salvo que se demuestre lo contrario, es ejecutar una 
        ''' sóla línea de escritura en el log, y MORIRSE DE XIMPLE, por ahora
        ''' 
        ''' El texto se va a ajustar, prepedí ni dios, XXXXXXXX PEROOOOOOOOOOOO bueno.
        ''' </remarks>
        Private Sub AppendBloqueada(ByVal texto As String)

            'Si el flag de "bloqueo" de escritura está activado, bloquea la escritura, la 
            'hace, y la desbloquea (VA)
            'CRITICIDADES:
            'Como toma mucho tiempo adquirir la sección crítica (texto + bloquear/desbloquear el "Runtime), 
            'no tengo problemas de "reentrancia" (igual no sé si los tenga, he hecho unas "masturbaciones" muy buenas para obtener ese milagro)
            If String.IsNullOrEmpty(texto) Then

                Exit Sub

            End If

            If _bloqueoProcesosEscritura Then

                'Bloquea, escribe y desbloquea todo el rato (se entra a moler)
                SyncLock _appendBloqueadaLock
                    _SB.Append(texto)
                End SyncLock

            Else

                _SB.Append(texto)

            End If

            ' The event is raised after the lock is released, so handlers run on the writing
            ' thread without holding the lock.
            Me.OnLogChanged()

        End Sub

#End Region

#End Region

#Region "Rol de Clonador, tal como lo especifica la gulla de esta madre (adaptado de: http://www.codeproject.com/KB/cs/objectcloner.aspx?msg=3236091)"

        ''' <summary>
        ''' Devuelve una nueva "instancia" del objeto actual que es accesible en el "Extern Scope"
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>CodeProject Sample</remarks>
        Public Function LogClone() As SbSencillo

            Return LogClonacionProfunda(Me)

        End Function

        ''' <summary>
        ''' The esensial support from method ICloneable (hace parte de mis palabras mágicas)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>CodeProject Sample</remarks>
        Protected Function LogClonaMe() As Object Implements ICloneable.Clone

            Return LogClone()

        End Function

        ''' <summary>
        ''' Ducumentación no oficial:
        ''' 
        ''' La clase ICloneable se explica por sí misma (incluye el método Clone).
        ''' 
        ''' La clase ICloneable, o implementación de la interfaz ICloneable, tiene múltiples modos de operación:
        ''' 
        ''' 1) Copia plana: "Copia" las "variables" individuales de un objeto en otro. Por tanto "copia referencias" de variables
        ''' 
        ''' 2) Copia elemento a elemento (deep copy): Implementa un algoritmo (adaptado del JDK) para copiar TODOS y CADA UNO de los elementos de un objeto "existente"
        ''' en un objeto clonado, así el clon no contiene ninguna referencia suelta a los elementos del objeto original, y pue' inclusive copiar
        ''' referencias de objetos y no únicamente copiar objetos.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve una nueva "instancia" del objeto actual que es accesible en el "Extern Scope"
        ''' </remarks>
        Private Shared Function LogClonacionProfunda(Of T)(objAClonar As T) As T

            Dim streamHelper As MemoryStream = Nothing

            Try

                streamHelper = New MemoryStream(2048)
                ' Serializing and then deserializing copies the text and every flag, including an
                ' open partial line. This only works while the class stays Serializable.
                Dim binaryFormatter As New BinaryFormatter(Nothing, New StreamingContext(StreamingContextStates.Clone))
                binaryFormatter.Serialize(streamHelper, objAClonar)
                ' Serialize leaves the position at the end of the stream, so it has to be rewound
                ' before Deserialize can read from the start.
                streamHelper.Seek(0, SeekOrigin.Begin)

                Return CType(binaryFormatter.Deserialize(streamHelper), T)

            Catch tx As Exception

                ' A bare Throw rethrows the exception with its stack trace intact.
                Throw

            Finally

                'Aprendizaje:
                ' test = nothing: marca al objeto para que el GC lo pueda borrar y liberar la memoria que le pertenece
                If streamHelper IsNot Nothing Then

                    ' Close already disposes a MemoryStream, and calling Dispose again afterwards
                    ' has no further effect.
                    streamHelper.Close()
                    If TypeOf streamHelper Is IDisposable Then

                        streamHelper.Dispose()

                    End If

                    streamHelper = Nothing

                End If

                'Este si es UN REQUERIMIENTO (tomado de Code Project, y no sólo eso, 
                'hace parte de los comentarios de la clase "StringBuilder"

                If streamHelper IsNot Nothing Then

                    streamHelper = Nothing

                End If

            End Try

        End Function

#End Region

#Region "esto hace parte de código de pruebas (IWriteTestX)"

        ''' <summary>
        ''' Este método implementa 5 diferentes tipos de escritura "rápida" en el objeto:
        ''' 1) WriteLine cualquierCosa
        ''' 2) WriteInicioLinea: Debe buscar un WriteFinalLinea
        ''' 3) Write dada,cuando se inicia linea, debe utilizarse como los tres chiflidos de dormioso (el último dormioso sin final de linea)
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared Function Test() As String
            Dim sb As New SbSencillo

            sb.LogWriteLine("Prueba WriteLine sin tipo", TraceEventType.Warning)
            sb.LogWriteLine("Un texto")
            sb.LogWriteLine("Prueba WriteLine CON tipo", TraceEventType.Warning)
            sb.LogWriteLine("Un texto", TraceEventType.Transfer)
            sb.LogWriteLine("Prueba Write (completa)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Information)
            sb.LogWrite("unoTexto")
            sb.LogWrite("unoTexto")
            sb.LogWriteFinalLinea()
            sb.LogWriteLine("Prueba Write (Sin inicio linea)", TraceEventType.Warning)
            sb.LogWrite("dosTexto")
            sb.LogWrite("dosTexto")
            sb.LogWriteFinalLinea()
            sb.LogWriteLine("Prueba Write (sin final linea)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Critical)
            sb.LogWrite("tresTexto")
            sb.LogWrite("tresTexto")
            ' This WriteLine ends the partial "tresTexto" line before writing its own.
            sb.LogWriteLine("Prueba WriteLine (sin final linea -1)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Suspend)
            sb.LogWrite("cuatroTexto")
            sb.LogWrite("cuatroTexto")
            sb.LogWriteLine("Prueba WriteLine (sin final linea - 2)", TraceEventType.Warning)
            sb.LogWriteLine("cincoTexto", TraceEventType.Transfer)

            sb.LogIncluirFechaEncadaLinea = False
            sb.LogCaracterSeparador = ";"c

            sb.LogWriteLine("Prueba WriteLine sin tipo", TraceEventType.Warning)
            sb.LogWriteLine("Un texto")
            sb.LogWriteLine("Prueba WriteLine CON tipo", TraceEventType.Warning)
            sb.LogWriteLine("Un texto", TraceEventType.Transfer)
            sb.LogWriteLine("Prueba Write (completa)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Information)
            sb.LogWrite("unoTexto")
            sb.LogWrite("unoTexto")
            sb.LogWriteFinalLinea()
            sb.LogWriteLine("Prueba Write (Sin inicio linea)", TraceEventType.Warning)
            sb.LogWrite("dosTexto")
            sb.LogWrite("dosTexto")
            sb.LogWriteFinalLinea()
            sb.LogWriteLine("Prueba Write (sin final linea)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Critical)
            sb.LogWrite("tresTexto")
            sb.LogWrite("tresTexto")
            sb.LogWriteLine("Prueba WriteLine (sin final linea -1)", TraceEventType.Warning)
            sb.LogWriteInicioLinea(TraceEventType.Suspend)
            sb.LogWrite("cuatroTexto")
            sb.LogWrite("cuatroTexto")
            sb.LogWriteLine("Prueba WriteLine (sin final linea - 2)", TraceEventType.Warning)
            sb.LogWriteLine("cincoTexto", TraceEventType.Transfer)

            Return sb.ToString
        End Function

#End Region

    End Class

#End Region

End Namespace
