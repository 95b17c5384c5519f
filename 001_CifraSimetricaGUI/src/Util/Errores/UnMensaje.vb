Imports System.Diagnostics
Imports CifraSimetricaGUI.Util.Formularios
Imports System.Text
Imports System.Globalization
Imports System.Windows.Forms

Namespace Util.Errores
    ''' <summary>
    ''' Clase que contiene un texto formado por uno ó varios mensajes cortos, 
    ''' cuyo foco es tener una clase que se pueda trasportar entre los diferentes
    ''' módulos f/exe,assemblys dll, de la solución.
    '''</summary>
    <Global.System.Serializable()> _
    Public Class UnMensaje
        Implements IDisposable

#Region " Miembros de la Clase "

        ''' <summary>
        ''' Key: será el identificador único del mensaje.
        ''' </summary>
        Private _Key As String
        '-----------------------------------------------------
        Private _MensajeTexto As StringBuilder
        Private _Fecha As String
        Private _Usuario As String
        Private _Maquina As String
        '-----------------------------------------------------
        Private _EventType As TraceEventType
        '-----------------------------------------------------
        Private Const _SEPARADOR_CAMPOS As Char = "|"c
        Private Const _ESPACIO As Char = " "c
        Private Const _COMILLAS_DOBLES As Char = ControlChars.Quote
        '-----------------------------------------------------

        ''' <summary>
        ''' Bandera utilizada para saber (detectar) cuando un Objeto ha sido ejecutado 
        ''' correctamente con su método [DISPOSE()] ¿Se ha liberado de la memoria los
        ''' recursos no gestionados? 
        '''   *** True = Sí, Dispose() ejecutado 
        '''   *** False = No hay problemas en el Dispose() ejecutado
        ''' </summary>
        Private m_DISPOSE_Ejecutado As Boolean


        ''' <summary>
        ''' Limpia el contenido de los atributos.
        ''' </summary>
        Public Sub Clear()
            ' After Clear the next Key read creates a new GUID, and the date, user and machine are
            ' taken again at the next write.
            _Key = String.Empty
            _MensajeTexto = New StringBuilder()
            _Fecha = String.Empty
            _Usuario = String.Empty
            _Maquina = String.Empty
            '-----------------------------------------------------
            _EventType = TraceEventType.Information
        End Sub


#End Region

#Region " Propiedades "

        Public Property Key() As String
            Get
                ' The key is created on first read: after construction or Clear the first read
                ' assigns a new GUID, and later reads return it until Clear or a set. Setting
                ' Nothing or an empty string makes the next read create a new one.
                If String.IsNullOrEmpty(_Key) = True Then
                    '-----------------------------------------------------
                    _Key = System.Guid.NewGuid().ToString
                End If
                Return _Key
            End Get
            Set(ByVal value As String)
                _Key = value
            End Set
        End Property

        Public ReadOnly Property Fecha() As String
            Get
                Return _Fecha
            End Get
        End Property

        Public ReadOnly Property Usuario() As String
            Get
                Return _Usuario
            End Get
        End Property

        Public ReadOnly Property Maquina() As String
            Get
                Return _Maquina
            End Get
        End Property

        ''' <summary>
        ''' Muestra el texto del Enumerador que se utiliza para registrar el Evento. 
        ''' </summary>
        Public Property TraceEventType() As TraceEventType
            Get
                Return _EventType
            End Get
            Set(ByVal value As TraceEventType)
                _EventType = value
            End Set
        End Property

        Public ReadOnly Property TraceEventTypeToString() As String
            Get
                Dim cadena As New StringBuilder(13)

                cadena.Append(_EventType.ToString)

                ' Pads the event name with spaces to 11 characters so the columns line up. "Error"
                ' (5) gets 6 spaces, "Information" (11) gets none, and a longer name would be left
                ' as is.
                While cadena.Length < 11
                    cadena.Append(_ESPACIO)
                End While

                Return cadena.ToString

            End Get
        End Property

        Public ReadOnly Property HayAlgunMensaje() As Boolean
            Get
                ' This reads _MensajeTexto directly, unlike Mensaje, so it and every Write and
                ' WriteLine need the builder that Dispose sets to Nothing; only Clear restores it.
                If _MensajeTexto.Length > 0 Then
                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        ''' <summary>
        ''' Mensaje recogido en la Instancia de la Clase.
        ''' </summary>
        Public ReadOnly Property Mensaje() As String
            Get
                ' The Nothing case is only reachable after Dispose.
                If _MensajeTexto Is Nothing Then
                    Return String.Empty
                Else
                    Return _MensajeTexto.ToString
                End If
            End Get
        End Property

#End Region

#Region " Constructores de la Clase "

        Public Sub New()
            Clear()
        End Sub

        Public Sub New(ByVal textoDelMensaje As String)
            Clear()
            ' Empty text leaves the message empty and the date, user and machine unset.
            Write(textoDelMensaje)
        End Sub

        Public Sub New(ByVal textoDelMensaje As String, _
                       ByVal traceEventType As TraceEventType)
            Clear()
            Me.TraceEventType = traceEventType
            Write(textoDelMensaje)
        End Sub

#End Region


#Region " Métodos públicos "

        ''' <summary>
        ''' Devuelve una cadena con el contenido de todos los textos
        ''' concatenados.
        ''' </summary>
        ''' <remarks>
        ''' Ya valdran las comillas usarlas como delimitadores de campos.
        ''' Los campos ha incluir son:
        ''' * Fecha
        ''' * NºEvento
        ''' * DescEvento
        ''' * Usuario
        ''' * Máquina
        ''' * Mensaje
        ''' </remarks>
        Public Overrides Function ToString() As String


            ' Formatting changes the instance itself. Each trailing line break is cut from
            ' _MensajeTexto, Environment.NewLine's own length per step. After one call the stored
            ' message no longer ends with a newline. The
            ' output is Fecha | Usuario | Maquina | event number | event name | message, each
            ' quoted; with no message the result is an empty string.
            Using laCadena As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                'Antes de empezar con los cualquier dato, será necesario cerciorarse que son correctos,
                'y que no aparezcan careteres indeseados, para ello, es mejor refinar las cadenas de
                'salida, normalmente termine con un retorno de linea.
                While Mensaje.Length > 1 AndAlso Mensaje.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture)
                    'Eliminamos tantos caracteres como tiene [Environment.NewLine]
                    '(dos en Windows, uno en Linux).
                    _MensajeTexto.Remove(_MensajeTexto.Length - System.Environment.NewLine.Length, System.Environment.NewLine.Length)
                End While

                ' vuelvo a comprobar si la cadena de reparto tiene algo
                ' son 2 las comprobaciones IF
                '----------------------------------------------------------------
                If Mensaje.Length > 0 Then

                    'Añado los datos
                    '-------------------------------------

                    'Fecha
                    laCadena.Write(_COMILLAS_DOBLES + _Fecha + _COMILLAS_DOBLES)
                    ' Fields are joined by " | " with a space on each side; the quotes around each
                    ' field do not escape quotes inside it.
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Usuario
                    laCadena.Write(_COMILLAS_DOBLES + _Usuario + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Máquina
                    laCadena.Write(_COMILLAS_DOBLES + _Maquina + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Numero del evento
                    laCadena.Write(_COMILLAS_DOBLES + CInt(TraceEventType).ToString("0000", CultureInfo.CurrentCulture) + _COMILLAS_DOBLES)
                    ' The numeric event type is padded to four digits: Error (2) gives "0002",
                    ' Information (8) gives "0008", Transfer (4096) keeps its four digits.
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Descripcion del evento
                    laCadena.Write(_COMILLAS_DOBLES + TraceEventTypeToString + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Mensaje
                    laCadena.Write(_COMILLAS_DOBLES + Mensaje + _COMILLAS_DOBLES)

                End If

                laCadena.Flush()

                'Construyo en la cadena de retorno
                Return laCadena.ToString

            End Using

        End Function

        ''' <summary>
        ''' Devuelve una cadena con el contenido de todos los textos
        ''' concatenados, formateado para su exportación a archivos
        ''' ;CSV (Comma SeparatorValue).
        ''' Los campos ha incluir son:
        ''' * Fecha
        ''' * NºEvento
        ''' * DescEvento
        ''' * Usuario
        ''' * Máquina
        ''' * Mensaje
        ''' </summary>
        Public Function ToCsv() As String

            ' Keeps the " | " layout of ToString and only guarantees one trailing newline, so each
            ' message can be appended as one line.
            Dim result As String = Me.ToString

            ' An empty result stays empty, so no blank line is written for an instance without a
            ' message.
            If result.Length > 0 AndAlso Not result.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture) Then
                result = result + System.Environment.NewLine
            End If

            Return result
        End Function

        ''' <summary>
        ''' Devuelve una cadena con el contenido del tipo de registro de Log
        ''' y del mensaje, formateado para su exportación a archivos.
        ''' 
        ''' Los campos ha incluir son:         
        ''' * DescEvento
        ''' * Mensaje        
        ''' </summary>
        Public Function ToInformeEventoMensaje() As String


            ' Trims trailing line breaks from the instance as ToString does. This form has only
            ' event name and message, and unlike ToString it ends with a newline.
            Using laCadena As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                'Antes de empezar con los cualquier dato, será necesario cerciorarse que son correctos,
                'y que no aparezcan careteres indeseados, para ello, es mejor refinar las cadenas de
                'salida, normalmente termine con un retorno de linea.
                While Mensaje.Length > 1 AndAlso Mensaje.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture)
                    'Eliminamos tantos caracteres como tiene [Environment.NewLine]
                    '(dos en Windows, uno en Linux).
                    _MensajeTexto.Remove(_MensajeTexto.Length - System.Environment.NewLine.Length, System.Environment.NewLine.Length)
                End While

                ' vuelvo a comprobar si la cadena de reparto tiene algo
                ' son 2 las comprobaciones IF
                '----------------------------------------------------------------
                If Mensaje.Length > 0 Then

                    'Añado los datos
                    '-------------------------------------

                    'Descripcion del evento
                    laCadena.Write(_COMILLAS_DOBLES + TraceEventTypeToString + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Mensaje
                    laCadena.Write(_COMILLAS_DOBLES + Mensaje + _COMILLAS_DOBLES)

                    ' The newline is written only when there is a message, so an empty instance
                    ' gives an empty string.
                    laCadena.WriteLine()

                End If

                laCadena.Flush()

                'Construyo en la cadena de retorno
                Return laCadena.ToString

            End Using
        End Function

        ''' <summary>
        ''' Devuelve una cadena con el contenido del tipo de registro de Log
        ''' y del mensaje, formateado para su exportación a archivos.
        ''' 
        ''' Los campos ha incluir son:         
        ''' * Fecha
        ''' * DescEvento
        ''' * Mensaje        
        ''' </summary>
        Public Function ToInformeFechaEventoMensaje() As String


            ' Trims the instance as ToString does; the fields are date, event name and message,
            ' ending with a newline.
            Using laCadena As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                'Antes de empezar con los cualquier dato, será necesario cerciorarse que son correctos,
                'y que no aparezcan careteres indeseados, para ello, es mejor refinar las cadenas de
                'salida, normalmente termine con un retorno de linea.
                While Mensaje.Length > 1 AndAlso Mensaje.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture)
                    'Eliminamos tantos caracteres como tiene [Environment.NewLine]
                    '(dos en Windows, uno en Linux).
                    _MensajeTexto.Remove(_MensajeTexto.Length - System.Environment.NewLine.Length, System.Environment.NewLine.Length)
                End While

                ' vuelvo a comprobar si la cadena de reparto tiene algo
                ' son 2 las comprobaciones IF
                '----------------------------------------------------------------
                If Mensaje.Length > 0 Then

                    'Añado los datos
                    '-------------------------------------

                    'Fecha
                    laCadena.Write(_COMILLAS_DOBLES + _Fecha + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Descripcion del evento
                    laCadena.Write(_COMILLAS_DOBLES + TraceEventTypeToString + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Mensaje
                    laCadena.Write(_COMILLAS_DOBLES + Mensaje + _COMILLAS_DOBLES)

                    laCadena.WriteLine()

                End If

                laCadena.Flush()

                'Construyo en la cadena de retorno
                Return laCadena.ToString

            End Using
        End Function

        ''' <summary>
        ''' Devuelve una cadena con el contenido de todos los textos
        ''' concatenados, formateado para su exportación al archivo
        ''' de Log de Eventos de Windows.
        ''' Los campos ha incluir son:
        ''' * Fecha
        ''' * DescEvento 
        ''' * Usuario
        ''' * Máquina
        ''' * Mensaje
        ''' </summary>
        Public Function ToMensajeLog() As String


            ' Trims the instance as ToString does. The field order differs from ToString (event
            ' name right after the date, no event number), and no newline is added.
            Using laCadena As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                'Antes de empezar con los cualquier dato, será necesario cerciorarse que son correctos,
                'y que no aparezcan careteres indeseados, para ello, es mejor refinar las cadenas de
                'salida, normalmente termine con un retorno de linea.
                While Mensaje.Length > 1 AndAlso Mensaje.EndsWith(System.Environment.NewLine, StringComparison.CurrentCulture)
                    'Eliminamos tantos caracteres como tiene [Environment.NewLine]
                    '(dos en Windows, uno en Linux).
                    _MensajeTexto.Remove(_MensajeTexto.Length - System.Environment.NewLine.Length, System.Environment.NewLine.Length)
                End While

                ' vuelvo a comprobar si la cadena de reparto tiene algo
                ' son 2 las comprobaciones IF
                '----------------------------------------------------------------
                If Mensaje.Length > 0 Then

                    'Añado los datos
                    '-------------------------------------

                    'Fecha
                    laCadena.Write(_COMILLAS_DOBLES + _Fecha + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Descripcion del evento
                    laCadena.Write(_COMILLAS_DOBLES + TraceEventTypeToString + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Usuario
                    laCadena.Write(_COMILLAS_DOBLES + _Usuario + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Máquina
                    laCadena.Write(_COMILLAS_DOBLES + _Maquina + _COMILLAS_DOBLES)
                    laCadena.Write(" " & _SEPARADOR_CAMPOS & " ")

                    'Mensaje
                    laCadena.Write(_COMILLAS_DOBLES + Mensaje + _COMILLAS_DOBLES)

                End If

                laCadena.Flush()

                'Construyo en la cadena de retorno
                Return laCadena.ToString

            End Using
        End Function

        ''' <summary>
        ''' Configura los valores generales en el contenido del mensaje, 
        ''' por ejemplo, porque siempre son los mismos y hay que añadirlos
        ''' en el registro a todos los registros, tales como:
        ''' * Fecha
        ''' * Usuario
        ''' * Máquina
        ''' </summary>
        Private Sub CargaValoresGenerales()

            ' Date, user and machine are captured only by the first write into an empty message,
            ' so later writes keep the first timestamp. A message emptied by the newline trimming
            ' in ToString gets a new stamp on its next write.
            If Me.HayAlgunMensaje = False Then
                ' The time follows the current culture's long time pattern. A 7-character result
                ' such as "9:05:07" becomes "09:05:07"; other lengths, for example with AM/PM
                ' designators, are kept as they are.
                Dim horaActual As String = DateTime.Now.ToLongTimeString
                '----------------------------------------------------------------------------------
                If horaActual.Length = 7 Then
                    horaActual = "0" + horaActual
                End If

                _Fecha = DateTime.Now.ToShortDateString + " " + horaActual
                _Usuario = SystemInformation.UserName
                _Maquina = SystemInformation.ComputerName
            End If

        End Sub

        ''' <summary>
        ''' Añade un fin de línea con retorno de carro (CRLF) a la cadena recogida
        ''' en la Instancia del Objeto.
        ''' </summary>
        Public Sub WriteLine()

            'Cargo los valores generales
            '----------------------------------------------------------------------------
            CargaValoresGenerales()

            ' Even an empty line stamps date, user and machine when the message was empty.
            _MensajeTexto.AppendLine()
        End Sub

        Public Sub WriteLine(ByVal value As String)
            ' Nothing or empty text is ignored entirely, with no line break added, unlike
            ' WriteLine().
            If String.IsNullOrEmpty(value) = False Then

                'Cargo los valores generales
                '----------------------------------------------------------------------------
                CargaValoresGenerales()

                _MensajeTexto.AppendLine(value)
            End If
        End Sub


        Public Sub WriteLine(ByVal value As String, ByVal traceEventType As TraceEventType)
            'Cargo el Tipo de Actividad/Mensaje
            '--------------------------------------------------------------------------------------
            _EventType = traceEventType
            ' The event type changes even when the text is empty and nothing is written.
            WriteLine(value)
        End Sub

        Public Sub Write(ByVal value As String)
            If String.IsNullOrEmpty(value) = False Then

                'Cargo los valores generales
                '----------------------------------------------------------------------------
                CargaValoresGenerales()

                ' A space separates consecutive Write texts, even right after a line break.
                ' Write("a") then Write("b") gives "a b".
                If HayAlgunMensaje = False Then
                    _MensajeTexto.Append(value)
                Else
                    'Dejamos espacio entre dos textos consecutivos
                    _MensajeTexto.Append(" " + value)
                End If


            End If
        End Sub

        Public Sub Write(ByVal value As String, ByVal traceEventType As TraceEventType)
            'Cargo el Tipo de Actividad/Mensaje
            '--------------------------------------------------------------------------------------
            _EventType = traceEventType
            Write(value)
        End Sub

        ''' <summary>
        ''' Compone en el Objeto un mensaje de error para su publicación
        ''' en el Visor de Eventos de Windows.
        ''' 
        ''' </summary>
        ''' <param name="modulo">INDICAR CUAL ES EL NOMBRE DEL 'ENSAMBLADO' DONDE SE ESTA EJECUTANDO LO QUE SE PIDE</param>
        ''' <param name="clase">INDICAR CUAL ES EL NOMBRE DE LA 'CLASE/FORMULARIO' DONDE SE ESTA EJECUTANDO LO QUE SE PIDE</param>
        ''' <param name="funcion">INDICAR CUAL ES EL NOMBRE DE LA 'FUNCION' DONDE SE ESTA EJECUTANDO LO QUE SE PIDE</param>
        ''' <param name="descripcionMiaDelError">DESCRIPCIÓN PARA EL USUARIO DE LO QUE SE INTENTABA HACER</param>
        ''' <param name="ex">
        ''' EXCEPCION QUE VIENE DEL SISTEMA; EN PRINCIPIO LA INTERNA (INNER EXCEPTION) Y LUEGO LA PRINCIPAL,
        ''' ESTO ES, ex.InnerException y luego ex.Message.
        ''' </param>
        Public Sub ComponerMensajeError(ByVal modulo As String, _
                                        ByVal clase As String, _
                                        ByVal funcion As String, _
                                        ByVal descripcionMiaDelError As String, _
                                        ByVal ex As Exception)
            ' Clear also empties Key and the stamp, so the error message gets a new GUID on its
            ' next read and a fresh date.
            Clear()
            TraceEventType = TraceEventType.Error
            ' The leading empty line stamps date, user and machine, and puts the "ERROR EN" line
            ' on the second line of the message.
            WriteLine()
            WriteLine("ERROR EN: >" + modulo + ">" + clase + ">" + funcion)
            If String.IsNullOrEmpty(descripcionMiaDelError) = False Then
                WriteLine("DESCRIPCION  : ")
                WriteLine(descripcionMiaDelError)
            End If

            If ex IsNot Nothing Then
                WriteLine("MENSAJE DEL SISTEMA: ")
                If ex.InnerException IsNot Nothing Then
                    ' The inner exception's full ToString (type, message and stack trace) comes
                    ' before the outer message.
                    WriteLine(ex.InnerException.ToString())
                End If
                ' Write rather than WriteLine, so the outer message ends the text without a
                ' newline. It follows the previous line break with a leading space, because a
                ' message already exists.
                Write(ex.Message)
            End If
        End Sub

#End Region

#Region " IDisposable: IMPLEMENTACIÓN PARA LIBERAR RECURSOS CON EL MÉTODO [DISPOSE()] "


        Public Sub Dispose() Implements IDisposable.Dispose
            ' No cambiar este código. Colocar el código de limpieza en el 
            ' método Dispose(ByVal quienLLama As Boolean).
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Método llamado desde (1) el propio método [Dispose()] del
        ''' Objeto, (2) y también desde el Destructor [Finalize()] que
        ''' se encuentra en el código autogenerado
        ''' </summary>
        ''' <param name="quienLLama">
        ''' * Su valor será FALSE cuando son las llamadas desde (2) el Destructor[Finalize()],
        '''   se ejecuta en un 2º plano por el Recolector de basura (GC) y SOLO pueden
        '''   liberarse los Recursos NO Gestionados
        ''' * Su valor será TRUE cuando son las llamadas es desde (1) el método
        '''   [Dispose()], en este caso está siguiendo las instrucciones del Desarrollador
        '''   y por lo tanto pueden liberarse tantos Recursos Gestionados/No Gestionados
        '''   como necesite liberar el Desarrollador.
        ''' </param>
        ''' <remarks>
        ''' Este método SE PUEDE LLAMAR de dos formas diferentes:
        '''   (1) Desde el MÉTODO dispose()
        '''   (2) y también, desde el DESTRUCTOR [Finalize()]
        '''</remarks>
        Protected Overridable Sub Dispose(ByVal quienLLama As Boolean)
            ' The flag makes any later Dispose call do nothing.
            If Me.m_DISPOSE_Ejecutado = False Then

                'COMPROBAR SI HAY LIBERACIÓN DE RECURSOS 
                '       [System.GC.SupressFinalize(Object)]
                'POR PARTE DEL SISTEMA DE RECOLECCIÓN DE BASURA 
                '       [GC = Garbage Collector]
                '--------------------------------------------------------------------
                If quienLLama = True Then

                    If _MensajeTexto Is Nothing = False Then
                        _MensajeTexto = Nothing
                    End If

                    _Fecha = Nothing
                    _Usuario = Nothing
                    _Maquina = Nothing

                End If

                'Limpieza de recursos no gestionados (punteros, etc.)
                '----------------------------------------------------
                '
                'NOTA: EN EL CASO DE LA IMPLEMENTACIÓN DEL FINALIZER/DESTRUCTOR
                '      *** SE LIBERARÁN SOLO LOS RECURSOS NO GESTIONADOS 
                '      EN CASO CONTRARIO 
                '      *** SE LIBERARÁN TANTO LOS RECURSOS QUE GESTIONA 
                '      EL OBJETO COMO LOS NO GESTIONADOS.
                '----------------------------------------------------------------------

            End If

            ' Set on both the Dispose and the finalizer path, so cleanup never runs twice.
            Me.m_DISPOSE_Ejecutado = True

        End Sub


#End Region

#Region " TEST DE LA CLASE "

        ''' <summary>
        ''' Muestra una cadena con los valores tratados en la
        ''' prueba de carga y proceso realizado por el objeto.
        ''' Se utiliza sólo para hacer pruebas y que es mejor
        ''' hacerlo con un bloque [#If DEBUG]
        ''' </summary>
        Friend Function ToCadenaTest() As String


            Using laCadena As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                laCadena.WriteLine("-----------------------------------------------------")
                laCadena.WriteLine("Clase =" + System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name)

                'Muestro lo que llevan las propiedades
                '------------------------------------------------------------------------------
                laCadena.WriteLine("_HayAlgunMensaje   = " + CStr(HayAlgunMensaje))
                laCadena.WriteLine("_SeparadorCampos   = " + _SEPARADOR_CAMPOS)
                laCadena.WriteLine("_Fecha   = " + _Fecha)
                laCadena.WriteLine("_Usuario = " + _Usuario)
                laCadena.WriteLine("_Maquina = " + _Maquina)
                laCadena.WriteLine("EvenType = " + Me.TraceEventTypeToString)
                laCadena.WriteLine("_MensajeProblema  = " + _MensajeTexto.ToString)

                laCadena.Flush()

                'Construyo en la cadena de retorno
                Return laCadena.ToString

            End Using

        End Function

#End Region

    End Class
End Namespace
