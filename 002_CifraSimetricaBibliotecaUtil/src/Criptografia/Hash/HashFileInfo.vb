Namespace Criptografia.Hash

    ''' <summary>
    ''' HashFileInfo
    ''' </summary>
    Public Class HashFileInfo : Inherits HashFileStream

#Region "     Constructores "
        ''' <summary>
        ''' tiene el control de los posibles valores nulos mediante el metodo principal de control
        ''' </summary>
        Public Sub New(fi As System.IO.FileInfo, tipoValorHash As HashMetodosE)
            ' The base is built without a stream; the stream is opened only after the file has
            ' passed its checks.
            MyBase.New(tipoValorHash)

            ' The check must come before the assignment because the ValorFileInfo setter opens the
            ' file.
            ControlParametroFileInfo(fi)

            Me.ValorFileInfo = fi
        End Sub

        ''' <summary>
        ''' Control de los resultados del bojeto <see cref="System.IO.FileInfo"/>
        ''' </summary>
        Private Shared Sub ControlParametroFileInfo(fi As System.IO.FileInfo)
            ' Rejects a null, a missing and an empty file, in that order, each with its own
            ' exception type. An empty file is refused rather than hashed.
            If fi Is Nothing Then
                Throw New ArgumentNullException("fi",
                       "El objeto 'FileInfo' no puede tener un valor Nothing")
            End If
            ' Exists and Length come from the FileInfo's cached state, which can be older than the
            ' disk.
            If fi.Exists = False Then
                Throw New System.IO.FileNotFoundException(
                                       "El objeto 'FileInfo' no existe fisicamente en el disco",
                                       fi.FullName)
            End If
            If fi.Length = 0 Then
                Throw New ArgumentException(
                           "El objeto 'FileInfo' esta vacio. No se puede calcular el Hasch de un fichero vacio", "fi")
            End If

        End Sub
#End Region

#Region "         Propiedades "

        Private _fi As System.IO.FileInfo = Nothing
        Public Property ValorFileInfo As System.IO.FileInfo
            Get

                Return _fi

            End Get
            Private Set(value As System.IO.FileInfo)

                ' Storing the FileInfo also opens a read-only FileStream on its path and passes it
                ' through ValorFileStream to the base Stream. With the default FileShare.Read,
                ' other writers are blocked from construction onwards.
                _fi = value

                ' carga via el constructor base el fileStream
                Me.ValorFileStream = New System.IO.FileStream(value.FullName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            End Set
        End Property

#End Region

#Region "     metodos publicos "
        ''' <summary>
        ''' informes pre-formateado 
        ''' </summary>
        Public Overrides Function ToInforme() As String
            ' {0,-16} left-aligns each label in 16 columns. The UTC time uses the current
            ' culture's "F" full date-time pattern.
            Dim resultado As String

            Using sw As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)
                sw.WriteLine(" ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" Hash de un [FileInfo] ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" ")

                sw.WriteLine("{0,-16} [{1}]", "Fecha UTC       ", Date.UtcNow.ToString("F"))
                sw.WriteLine("{0,-16} [{1}]", "Ruta   Fichero  ", ValorFileInfo.DirectoryName)
                sw.WriteLine("{0,-16} [{1}]", "Nombre Fichero  ", ValorFileInfo.Name)
                sw.WriteLine("{0,-16} [{1}]", "Tamaño en bytes ", ValorFileInfo.Length)

                sw.WriteLine(" ")
                sw.WriteLine("{0,-16} [{1}]", "Metodo Calculo  ", ValorHashMetodoCalculo.ToString())

                sw.WriteLine(" ")
                sw.WriteLine("{0,-16} [{1}]", "Valor hash      ", ValorHashToCadena)
                sw.WriteLine(" ")

                sw.WriteLine("' / Eof informe ")

                sw.Flush()
                resultado = sw.ToString()
            End Using

            Return resultado

        End Function
#End Region

#Region "     IDisposable Support "

        Private _disposedValue As Boolean = False        ' Detectar llamadas redundantes

        ' IDisposable
        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Clears only the FileInfo reference, then calls the parameterless Dispose. The flag
            ' is set outside the If, so later calls are no-ops.
            If Not Me._disposedValue Then

                ' libera recursos no administrados que posee el objeto aquí.
                Me._fi = Nothing

                ' elimina recursos administrados que posee el objeto aquí llamando a Dispose 
                ' de objetos contenidos.
                Me.Dispose()

            End If
            Me._disposedValue = True
        End Sub

#End Region


    End Class
End Namespace
