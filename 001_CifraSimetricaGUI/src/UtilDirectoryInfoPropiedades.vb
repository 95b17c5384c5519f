Imports System.IO
Imports System.Globalization
Imports System.Math

''' <summary>
''' 
''' Clase para extraer datos e informacion de la estructura de un directorio (carpeta) Disco , subdirectorios y archivos 
''' Fecha: 2008/ 4
''' <remarks>Aunque puede ser instanciada directamente esta clase SUPONEMOS que no necesita ser instanciada, se ha creado principalmente para 
'''     para aglutinar diversos metodos de extracción de informacion relacionados con la informacion de los directorios y archivos de un SISTEMA de ARCHIVOS.
'''</remarks>
''' </summary>
''' <exception cref="Exception">La creacion de esta clase tambien produce cierta RECURSIVIDAD  </exception>
'''  
Friend Class UtilDirectoryInfoPropiedades
    Implements IDisposable


    'Instancia del objeto inicial SystemFileInfo
    Private _directorioExaminado As DirectoryInfo = Nothing

    'Estas colas nos sirven para mete en la misma las listas de objetos del tipo SystemFileInfo
    'la lista se mete en forma de COLA FIFO  
    'https://es.wikipedia.org/wiki/Cola_(inform%C3%A1tica)
    'En realidad las colas estaran anidadas y necesitarán un metodo recursivo 


    Protected _queueDirectoryInfo As Queue(Of DirectoryInfo)
    Protected _queueFileInfo As Queue(Of FileInfo)

    ''' <summary>
    ''' Constructor con PARAMETRO : DIRECTORIO
    ''' </summary>
    ''' <param name="objFileSystemInfo">Cualquier tipo FILE o DIRECTORIO</param>  
    Public Sub New(objFileSystemInfo As FileSystemInfo)
        ' Any failure during the scan reaches the caller, so no half-built object is returned.
        Try
            ' An implicit narrowing conversion: a FileInfo or other non-directory makes it throw
            ' InvalidCastException.
            Dim DirectoryObjetivo As DirectoryInfo = objFileSystemInfo
            AuxiliarConstructores(DirectoryObjetivo)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Constructor con parametro directorio
    ''' </summary>
    ''' <param name="objDirectorio"> Un objeto del tipo DIRECTORYINFO </param><remarks>Crea el objeto ajustando el criterio Disco,Sub-Directorios  y Archivos</remarks>
    Public Sub New(objDirectorio As DirectoryInfo)
        ' No Try here, so errors from GetDirectories or GetFiles, such as access denied, reach the
        ' caller.
        AuxiliarConstructores(objDirectorio)
    End Sub

    Private Sub AuxiliarConstructores(objDirectorio As DirectoryInfo)
        _directorioExaminado = objDirectorio
        DirectoriosCarga(objDirectorio)
        FicherosCarga(objDirectorio)
    End Sub


    Public ReadOnly Property DirectorioExaminado() As DirectoryInfo
        Get
            Return _directorioExaminado 'devuelve un Objeto Tipo DIRECTORYINFO de la clase
        End Get
    End Property

    ''' <summary>
    ''' Propiedad para obtener una cola con las carpetas existentes a partir de la idicada en el constructor
    ''' </summary>
    ''' <value>Una cola del tipo DIRECTORYINFO</value>
    ''' <returns> Cola del tipo DIRECTORYINFO</returns> 
    Public ReadOnly Property DirectoriosQueue As Queue(Of DirectoryInfo)
        Get
            ' This hands out the internal queue itself, so a caller that dequeues also changes
            ' DirectoriosCount and the text lists.
            Return _queueDirectoryInfo
        End Get
    End Property
    ''' <summary>
    ''' Carga en una cola FIFO todas las carpetas presentes en el Directorio pasado por parametro
    ''' </summary>
    ''' <param name="objDirectorio"></param>
    ''' <remarks>A través de metodos interno rellena la cola nCOLA   </remarks>
    Private Sub DirectoriosCarga(objDirectorio As DirectoryInfo)
        _queueDirectoryInfo = New Queue(Of DirectoryInfo)
        DirectoriosCarga(objDirectorio, _queueDirectoryInfo)
        ' The root is queued last, after all its descendants. Each subfolder is queued after its
        ' own subfolders, so the order is deepest first: root with A (holding A1) and B gives A1,
        ' A, B, root, and a count of 4 that includes the root.
        _queueDirectoryInfo.Enqueue(objDirectorio)
    End Sub
    ''' <summary>
    ''' Metodo privado para crear de una COLA con loos Subdirectorios  existentes a partir del incluido en el Objeto "Directorio"
    ''' </summary>
    ''' <param name="objDirectorio"></param>
    ''' <param name="listaDirectorios"></param> 
    Private Sub DirectoriosCarga(objDirectorio As DirectoryInfo, ByRef listaDirectorios As Queue(Of DirectoryInfo))
        Dim DirectoriosEncotrados() As DirectoryInfo = objDirectorio.GetDirectories()
        For Each objSubDirectorio As DirectoryInfo In DirectoriosEncotrados
            DirectoriosCarga(objSubDirectorio, listaDirectorios)
            listaDirectorios.Enqueue(objSubDirectorio)
        Next objSubDirectorio
    End Sub
    ''' <summary>
    ''' Propiedad que devuelve el numero de DIRECTORIOS existentes a partir de donde se situo el constructor de la clase;
    ''' </summary>
    ''' <value>integer:Numero Total de Directores incluidos como legal</value>
    Public ReadOnly Property DirectoriosCount() As Integer
        Get
            ' Nothing after a failed cast in the constructor or after Dispose.
            If (_queueDirectoryInfo Is Nothing) Then
                Return 0
            End If
            Return _queueDirectoryInfo.Count 'Devuelve el numero de elementos  DIRECTORYINFO  almacenados en la cola NCOLA
        End Get
    End Property
    ''' <summary>
    ''' Crea un Bucle que recoge y coloca un a cadena todos los sub-directorios encontrados desde donde se sitúa
    ''' el objtoDirectorio de la clase
    ''' </summary>
    ''' <returns>String</returns> 
    Public Function DirectoriosQueueToString() As String
        If _queueDirectoryInfo Is Nothing Then
            Return String.Empty
        End If
        Dim cadena As String
        ' Each path ends with a line break, so the text ends with one, and an empty queue gives an
        ' empty string.
        Using escritor As New StringWriter(CultureInfo.CurrentCulture)
            For Each objDirectoriosNColumna As DirectoryInfo In _queueDirectoryInfo
                escritor.WriteLine(objDirectoriosNColumna.FullName)
            Next
            escritor.Flush()
            cadena = escritor.ToString
        End Using
        Return cadena
    End Function

    ''' <summary>
    ''' Devuelve el directorio root de el primer directorioinfo obtenido
    ''' </summary>
    ''' <returns>Objeto de tipo DirectoryInfo</returns>
    Public Function DirectorioRoot() As DirectoryInfo
        If DirectorioExaminado Is Nothing Then
            Return Nothing
        End If
        Return DirectorioExaminado.Root
    End Function

    ''' <summary>
    ''' Propiedad de la clase que genera una cola (FIFO) que contiene todos los archivos incluidos en el Directorio Objetivo 
    ''' y en una busqueda RECURSIVA en TODOS LOS SUBDIRECTORIOS existentes, tanto dentro de arolde de la jerarquia de la carpeta objetivo (TARGET)
    ''' </summary>
    ''' <value>Devuelve una COLA (FIFO) tipo queue(Of FileInfo) con la relacicon de ARCHIVOS encontrados </value> 
    Public ReadOnly Property FicherosQueue() As Queue(Of FileInfo)
        Get
            ' The internal queue itself, as with DirectoriosQueue, so dequeuing here changes
            ' FicherosCount and FicherosLength.
            Return _queueFileInfo 'Cola FIFO 
        End Get
    End Property
    ''' <summary>
    ''' Metodo privado Para rellenar una COLA con los Objetos archivos encontrados en el OBJETO directorioObjetivo
    ''' </summary>
    ''' <param name="objDirectorio">Objeto tipo directorio del que vamos a obtener los objetos Archivos existentes </param>
    ''' <exception cref="Exception">Este metodo CREA una cola y envia un parametro al metodo recursivo </exception>
    Private Sub FicherosCarga(objDirectorio As DirectoryInfo)
        _queueFileInfo = New Queue(Of FileInfo) 'Esta COLA a la clase
        FicherosCarga(objDirectorio, _queueFileInfo)
        ' Nos Añade los ficheros al mismo nivel que la carpeta Objetivo
        Dim ObjArchivo As FileInfo
        ' Files directly in the target folder come last, after those of every subfolder, in the
        ' same deepest-first order as the folder queue.
        For Each ObjArchivo In objDirectorio.GetFiles()
            _queueFileInfo.Enqueue(ObjArchivo)
        Next ObjArchivo
    End Sub

    ''' <summary>
    ''' Metodo privado que rellena  una COLA con todos los ficheros obtenidos del examen del Directorio dentro de otro directorio jerarquico
    ''' </summary>
    ''' <param name="objDirectorio">Objeto tipo directorio del que vamos a obtener los objetos ARCHIVOS encontrados </param> 
    Private Sub FicherosCarga(objDirectorio As DirectoryInfo, ByRef listaFileInfo As Queue(Of FileInfo))
        Dim objSubDirectorio As DirectoryInfo
        ' The tree is walked a second time here, apart from the folder pass, so changes made
        ' between the two passes can make the folder and file lists disagree.
        For Each objSubDirectorio In objDirectorio.GetDirectories() 'Bucle que recorre todos los Directorios Encontrados
            FicherosCarga(objSubDirectorio, listaFileInfo) 'AQUI SE ESTA LLAMANDO RECURSIVAMENTE AL METODO
            Dim ObjArchivo As FileInfo
            'Para Cada directorio encontrado, llena  la cola con 
            'todos los archivos existentes EN EL NIVEL  DONDE SE ENCUENTRA CADA CARPETAS
            For Each ObjArchivo In objSubDirectorio.GetFiles()
                listaFileInfo.Enqueue(ObjArchivo)
            Next ObjArchivo
        Next objSubDirectorio
    End Sub
    ''' <summary>
    ''' Devuelve el numero de ficheros encontrados en la Cola
    ''' </summary>
    ''' <returns>Integer:Numero de los Archivos Encontrados</returns> 
    Public ReadOnly Property FicherosCount() As Integer
        Get
            If (_queueFileInfo Is Nothing) Then
                Return 0
            End If
            Return _queueFileInfo.Count
        End Get
    End Property
    ''' <summary>
    ''' Devuelve el LONG de los archivos Existentes como Suma de la longitud de todos los archivos
    ''' </summary>
    ''' <returns>Long</returns> 
    Public ReadOnly Property FicherosLength() As Long
        Get
            If _queueFileInfo Is Nothing Then
                Return 0
            End If
            Dim longTotal As Long = 0
            For Each ArchivoObjetivo As FileInfo In _queueFileInfo
                ' Long addition is overflow-checked in VB by default, so a sum past Long.MaxValue
                ' throws rather than wrapping.
                longTotal += ArchivoObjetivo.Length
            Next
            Return longTotal
        End Get
    End Property
    ''' <summary>
    ''' Funcion  Crea un Bucle que almacena todos los Archivos encontrados en  una cola a partir de donde se sitúa
    ''' el objeto Carpeta en el objeque FileSystemFileInfo
    ''' </summary>
    ''' <returns>String</returns> 
    Public Function FicherosQueueToString() As String
        If _queueFileInfo Is Nothing Then
            Return String.Empty
        End If
        Dim cadena As String
        Using escritor As New StringWriter(CultureInfo.CurrentCulture)
            For Each objFicherosNColumna As FileInfo In _queueFileInfo
                escritor.WriteLine(objFicherosNColumna.FullName)
            Next
            escritor.Flush()
            cadena = escritor.ToString
        End Using
        Return cadena

    End Function


    ''' <summary>
    ''' Funcion que nos devuelve un String con el informe de la Carpeta que se ha pasado en el Constructor
    ''' </summary>
    ''' <returns>Cadena conteniendo informacion del Objeto tipo Carpeta </returns> 
    Public Function GenerarInformeDirectory() As String
        ' Separators and decimal marks in the report follow the current user's culture.
        Dim regionInfo As IFormatProvider = CultureInfo.CurrentCulture
        ' Unlike the count and list members, this has no Nothing check, so it needs a built,
        ' undisposed instance.
        Using escritor As New StringWriter(regionInfo)
            escritor.WriteLine("Tipo .....: Directorio ") 'Tipo
            escritor.WriteLine($"Disco ....: {_directorioExaminado.Root} ") 'Disco
            escritor.WriteLine($"Ubicacion : {DirectorioExaminado.FullName} ") 'Ubicacion Path
            Dim longTotal As Long = FicherosLength
            ' VB's / gives a Double, and Math.Round defaults to rounding halves to even. Example:
            ' 5,242,880 bytes / 1,048,576 gives 5 Mb. The "N" format then pads it to the culture's
            ' default decimal places.
            escritor.WriteLine($"Tamaño ...: {Round(longTotal / (1024 * 1024), 2).ToString("N", regionInfo)} Mb  [{longTotal.ToString("N0", regionInfo)} Bytes] ") 'tamañoTotal
            escritor.WriteLine($"Contiene .: {FicherosCount.ToString("N0", regionInfo)} Archivos y  {(DirectoriosCount - 1).ToString("N0", regionInfo)} Carpetas ") 'num Archivos   num Carpetas (sin la examinada)
            escritor.WriteLine(" ---Fechas interesantes ---- ")

            ' The "u" pattern appends a Z but does not convert the value, so the times are taken in
            ' UTC.
            escritor.WriteLine("Creación:        {0,20}  ", (_directorioExaminado.CreationTimeUtc).ToString("u", regionInfo))
            escritor.WriteLine("Último acceso:   {0,20}  ", (_directorioExaminado.LastAccessTimeUtc).ToString("u", regionInfo))
            escritor.WriteLine("Última escritura {0,20}  ", (_directorioExaminado.LastWriteTimeUtc).ToString("u", regionInfo))
            escritor.Flush()
            Return escritor.ToString
        End Using
    End Function

    Public Event Disposed As EventHandler(Of EventArgs)

    Protected Sub OnDisposed()
        RaiseEvent Disposed(Me, New EventArgs())
    End Sub

    Private _disposedValue As Boolean

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Clearing the fields makes the guarded members return 0 or an empty string afterwards,
        ' and Disposed is raised only on the first call.
        If Not _disposedValue Then
            _directorioExaminado = Nothing
            _queueDirectoryInfo = Nothing
            _queueFileInfo = Nothing
            OnDisposed()
        End If
        ' Set outside the If, so repeated calls do nothing more.
        _disposedValue = True
    End Sub
    Public ReadOnly Property IsDisposed() As Boolean
        Get
            Return _disposedValue
        End Get
    End Property
    ' Código agregado por Visual Basic para implementar el modelo descartable correctamente
    Public Sub Dispose() Implements IDisposable.Dispose
        ' No cambie este código. Ponga el código de limpieza en Dispose(disposing As Boolean).
        Dispose(True)
        ' The class has no finalizer, so this only keeps the usual dispose pattern.
        GC.SuppressFinalize(Me)
    End Sub
End Class
