Imports System.IO

Namespace Criptografia.Hash

    ''' <summary>
    ''' recibe un archivo tipo  [FileStream]
    ''' </summary>
    Public Class HashFileStream : Inherits HashBaseCalculosAsincronos

#Region "         Constructores "


        ''' <summary>
        ''' For subclasses such as HashFileInfo that assign the stream after validating their input.
        ''' </summary>
        Protected Sub New(tipoValorHash As HashMetodosE)

            MyBase.New(tipoValorHash)

        End Sub

        ''' <summary>
        ''' Objeto [HashFileStream] asociado  un [FileStream]
        ''' </summary>
        Public Sub New(fs As FileStream, tipoValorHash As HashMetodosE)

            ' The base gets no stream; the ValorFileStream assignment below supplies it.
            MyBase.New(tipoValorHash)

            Me.ValorFileStream = fs

        End Sub

#End Region

#Region "         Propiedades "

        ''' <summary>
        ''' The setter keeps _fs and the base Stream pointing at the same object. Because the setter
        ''' is protected, only construction and subclasses can change it.
        ''' </summary>
        Public Property ValorFileStream As FileStream
            Get
                Return Me._fs
            End Get
            Protected Set(value As FileStream)
                Me._fs = value
                Me.Stream = value
            End Set
        End Property
#End Region

#Region "     metodos publicos "
        ''' <summary>
        ''' informes pre-formateado
        ''' </summary>
        Public Overrides Function ToInforme() As String

            ' Same layout as the FileInfo report, but it shows the stream's Name, the path it was
            ' opened with.
            Dim resultado As String

            Using sw As New StringWriter(Globalization.CultureInfo.CurrentCulture)
                sw.WriteLine(" ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" Hash de un [FileStream] ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" ")
                sw.WriteLine("{0,-16} [{1}]", "Fecha UTC       ", Date.UtcNow.ToString("F"))
                ' Throws NullReferenceException once Dispose has cleared _fs.
                sw.WriteLine("{0,-16} [{1}]", "Nombre FileStream ", Me._fs.Name)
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

        ''' <summary>
        ''' Drops the stream reference without closing it here, then calls the parameterless
        ''' Dispose.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If Not Me._disposedValue Then

                ' libera recursos no administrados que posee el objeto aquí.
                Me._fs = Nothing

                ' elimina recursos administrados que posee el objeto aquí llamando a Dispose 
                ' de objetos contenidos.
                Me.Dispose()

            End If
            _disposedValue = True


        End Sub

#End Region

#Region "         variables globales del objeto       "
        ''' <summary>
        ''' [FileStream] usado en los calculos de [Hash]
        ''' </summary>
        Private _fs As FileStream = Nothing


        ''' <summary>
        ''' Separate from HashFileInfo's flag of the same name, since each class keeps its own
        ''' private field.
        ''' </summary>
        Private _disposedValue As Boolean = False

#End Region

    End Class
End Namespace
