' Compares files for equality by content and orders them by size, accepting open FileStream
' objects, FileInfo objects or path strings. Path strings become FileInfo objects and are checked
' for existence first. For Equals, both files are then opened read-only and compared byte by byte
' through the stream overload, while Compare looks only at lengths. During a stream comparison the
' class raises PorcentajeRealizado with its own type name and pumps the Windows Forms message
' queue so a UI can show progress. Disposal only marks the instance, waits for pending finalizers
' and raises Disposed.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Reflection

Imports US = CifraSimetricaBiblioteca.Util.Numeros

Namespace IO
    ''' <summary>
    ''' Adaptación de la clase FileCompare. Adaptada para .NET e implementando 
    ''' el patron Dispose
    ''' </summary>
    Public NotInheritable Class FileCompare
        Implements IDisposable

#Region "Campos miembro"
        ''' <summary>
        ''' Holds the declaring type's name, read by reflection in the constructor, and passed as
        ''' the identifier in every progress event so handlers can tell which comparer reported.
        ''' </summary>
        Private _identificacionClase As String
#End Region

#Region "Eventos"
        ''' <summary>
        ''' Raised during the stream Equals whenever the left stream's position is a multiple of 50;
        ''' the arguments carry that position and the left stream's total length.
        ''' </summary>
        Public Event PorcentajeRealizado(ByVal sender As Object, ByVal e As US.PorcentajeRealizadoEventArgs)
#End Region

#Region "Constructores/Destructores"
        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        Public Sub New()
            MyBase.New()
            _identificacionClase = MethodBase.GetCurrentMethod.DeclaringType.Name
        End Sub
#End Region

#Region "IComparar(Of FileStream) Members"
        ''' <summary>
        ''' Two Nothing values or the same instance count as equal, and a single Nothing does not.
        ''' Reading starts at each stream's current position with no seek, so streams already partly
        ''' read are compared only on their remaining bytes.
        ''' </summary>
        Public Function Equals(ByVal x As FileStream, ByVal y As FileStream) As Boolean
            If x Is Nothing AndAlso y Is Nothing Then
                Return True
            End If

            If x Is Nothing Then
                Return False
            End If

            If y Is Nothing Then
                Return False
            End If

            If Object.ReferenceEquals(x, y) Then
                Return True
            End If

            Dim nValorByteDer As Integer = 0
            Dim nValorByteIzq As Integer = 0
            Dim resultado As Boolean = True
            Try
                ' Different lengths settle the answer without reading; Exit Try jumps past the
                ' loop to return False.
                If x.Length <> y.Length Then
                    resultado = False
                    Exit Try
                End If

                ' Equal lengths of zero skip the loop, so two empty streams return True.
                resultado = True

                ' Si los archivos no estan vacios
                If (x.Length > 0) Then
                    ' compara byte a byte desde la posicion actual
                    Do While (x.Position < x.Length)
                        nValorByteIzq = x.ReadByte()
                        ' If y sits further ahead than x, it reaches its end first, and its -1
                        ' differs from any byte of x, ending the loop with False.
                        nValorByteDer = y.ReadByte()

                        ' Si alguno de los valores extraidos de los archivos es diferente
                        ' entonces sera porque el tdo de los archivos son diferentes.
                        If (nValorByteIzq <> nValorByteDer) Then
                            resultado = False
                            Exit Do
                        End If

                        If x.Position Mod 50 = 0 Then
                            ' Example: for a 120-byte file the event fires after bytes 50 and 100,
                            ' reporting 42 % and 83 %; the final position 120 is not a multiple of
                            ' 50, so no 100 % event follows.
                            RaiseEvent PorcentajeRealizado(New Object(), New US.PorcentajeRealizadoEventArgs(x.Position, x.Length, _identificacionClase))
                            ' Lets the UI thread process pending messages, such as repaints caused
                            ' by event handlers, so other UI code can run in the middle of this
                            ' loop.
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    Loop
                End If
            Catch ex As Exception
                Throw
            End Try

            Return resultado
        End Function

        ''' <summary>
        ''' Orders by length only: equal lengths return 0 even when contents differ, and a Nothing
        ''' argument sorts after any stream. Example: a 10-byte x against a 20-byte y returns -1.
        ''' </summary>
        Public Function Compare(ByVal x As FileStream, ByVal y As FileStream) As Integer
            If x Is Nothing AndAlso y Is Nothing Then
                Return 0
            End If

            If x Is Nothing Then
                Return 1
            End If

            If y Is Nothing Then
                Return -1
            End If

            If Object.ReferenceEquals(x, y) Then
                Return 0
            End If

            Dim resultado As Integer = 0

            If x.Length < y.Length Then
                resultado = -1
            End If

            If x.Length = y.Length Then
                resultado = 0
            End If

            If x.Length > y.Length Then
                resultado = 1
            End If

            Return resultado
        End Function
#End Region

#Region "IComparar(Of FileInfo) Members"
        Public Function Equals(ByVal x As FileInfo, ByVal y As FileInfo) As Boolean
            If x Is Nothing AndAlso y Is Nothing Then
                Return True
            End If

            If x Is Nothing Then
                Return False
            End If

            If y Is Nothing Then
                Return False
            End If

            If ReferenceEquals(x, y) Then
                Return True
            End If

            ' Two missing files count as equal, while exactly one missing file makes the pair
            ' unequal.
            If Not (x.Exists) AndAlso Not (y.Exists) Then
                Return True
            End If

            If Not (x.Exists) Then
                Return False
            End If

            If Not (y.Exists) Then
                Return False
            End If

            Dim resultado As Boolean = False

            Try
                ' Fresh streams start at position 0, so both files are compared in full;
                ' FileShare.Read lets other readers keep them open, and the Using blocks close
                ' both streams even when the comparison throws.
                Using fsIzq As New FileStream(x.FullName, FileMode.Open, FileAccess.Read, FileShare.Read)
                    Using fsDer As New FileStream(y.FullName, FileMode.Open, FileAccess.Read, FileShare.Read)
                        resultado = Equals(fsIzq, fsDer)
                    End Using  ' Using fsDer As FileStream
                End Using ' Using fsIzq As FileStream
            Catch ex As Exception
                Throw
            End Try
            Return resultado
        End Function

        ''' <summary>
        ''' Relative paths resolve against the current directory when wrapped in FileInfo, before
        ''' the existence checks run.
        ''' </summary>
        Public Function Equals(ByVal x As String, ByVal y As String) As Boolean
            Dim primerArchivoComparado As New FileInfo(x)
            Dim segundoArchivoComparado As New FileInfo(y)

            Return Equals(primerArchivoComparado, segundoArchivoComparado)
        End Function

        ''' <summary>
        ''' Same length ordering as the stream overload, extended so a missing file sorts after an
        ''' existing one, just as Nothing does; the files are never opened.
        ''' </summary>
        Public Function Compare(ByVal x As FileInfo, ByVal y As FileInfo) As Integer
            If (x Is Nothing) AndAlso (y Is Nothing) Then
                Return 0
            End If

            If x Is Nothing Then
                Return 1
            End If

            If y Is Nothing Then
                Return -1
            End If

            If ReferenceEquals(x, y) Then
                Return 0
            End If

            If Not (x.Exists) AndAlso Not (y.Exists) Then
                Return 0
            End If

            If Not (x.Exists) Then
                Return 1
            End If

            If Not (y.Exists) Then
                Return -1
            End If

            Dim resultado As Integer = 0

            If x.Length < y.Length Then
                resultado = -1
            End If

            If x.Length = y.Length Then
                resultado = 0
            End If

            If x.Length > y.Length Then
                resultado = 1
            End If

            Return resultado
        End Function

        Public Function Compare(ByVal x As String, ByVal y As String) As Integer
            Dim primerArchivoComparado As New FileInfo(x)
            Dim segundoArchivoComparado As New FileInfo(y)

            Return Compare(primerArchivoComparado, segundoArchivoComparado)
        End Function
#End Region

#Region "Destructor y metodos para liberar completamente la memoria"

        Public Event Disposed As EventHandler(Of EventArgs)

        ''' <summary>
        ''' Metodo que informa de la destruccion de objetos.
        ''' </summary>
        Protected Sub OnDisposed()
            ' Disposed is raised with this instance as sender on both the explicit and the
            ' finalizer path.
            RaiseEvent Disposed(Me, New EventArgs())
        End Sub

        Private _disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return _disposedValue
            End Get
        End Property

        ''' <summary>
        ''' Metodo de limpieza y liberación de memoria. 
        ''' Se activa por el método Dispose.
        ''' </summary>
        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            ' Only this path suppresses finalization, so after it the finalizer no longer runs.
            Dispose(True)
        End Sub

        Protected Overrides Sub Finalize()
            ' No cambie este código. Ponga el código de limpieza en Dispose(ByVal disposing As Boolean).
            Dispose(False)
            MyBase.Finalize()
        End Sub

        ''' <summary>
        ''' Metodo de limpieza y liberación de memoria. 
        ''' Se activa por el método de Dispose(Boolean)
        ''' </summary>
        ''' <param name="bFlag">Activa o no la destrucción completa de los miembros del objeto</param>
        Protected Overloads Sub Dispose(ByVal bFlag As Boolean)
            ' Consulte si ya llamó.
            If Not Me._disposedValue Then
                ' The flag is set first, so any later call from Dispose or the finalizer does
                ' nothing and Disposed is raised at most once per instance.
                Me._disposedValue = True

                ' Destruye miembros del objeto actual.
                If bFlag Then
                    GC.SuppressFinalize(Me)
                End If

                ' Libera recursos no administrados compartidos.
                GC.WaitForPendingFinalizers()

                ' Invoca a OnDisposed
                Me.OnDisposed()
            End If
        End Sub
#End Region


    End Class

End Namespace
