Imports System.IO
Imports System.Security.Cryptography
Imports System.Windows.Input
Imports CifraSimetricaBiblioteca.Util.Byte

Namespace Criptografia.Hash

    ''' <summary>
    ''' Calculo síncrono del valor [hash] de un flujo de bytes con el método elegido
    ''' </summary>
    <Serializable()>
    Public MustInherit Class HashBase : Implements IHashCalculos

#Region "     constructores "

        ''' <summary>
        ''' Protected so that a derived class can fix the method first and supply the stream later
        ''' through the Stream property.
        ''' </summary>
        Protected Sub New(tipoValorHash As HashMetodosE)
            _valorHashMetodoCalculo = tipoValorHash
        End Sub

        ''' <summary>
        ''' Assigning through the property, not the field, also raises CanExecuteChanged for any
        ''' listener.
        ''' </summary>
        Public Sub New(fs As Stream, tipoValorHash As HashMetodosE)
            Me.New(tipoValorHash)
            Me.Stream = fs
        End Sub

#End Region

#Region "     Propiedades "

        Public Property Stream As Stream Implements IHashCalculos.Stream
            Get
                Return _stream
            End Get
            Set(value As Stream)
                _stream = value
                ' The event is raised after every assignment, including Nothing, so command
                ' bindings re-query CanExecute. CanExecute depends only on whether a stream is
                ' present.
                RaiseEvent CanExecuteChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property ValorHashMetodoCalculo As HashMetodosE Implements IHashCalculos.ValorHashMetodoCalculo
            Get
                Return _valorHashMetodoCalculo
            End Get
        End Property

        Public ReadOnly Property ValorHashToMatrizBytes As Byte() Implements IHashCalculos.ValorHashToMatrizBytes
            Get
                If _valorHash Is Nothing Then Return Nothing
                ' A copy is returned so callers cannot alter the stored hash. Before any
                ' calculation, or after Dispose, the result is Nothing.
                Return CType(_valorHash.Clone(), Byte())
            End Get
        End Property

        Public ReadOnly Property ValorHashToCadena As String Implements IHashCalculos.ValorHashToCadena
            Get
                ' Returns an empty string until a hash exists. After that it returns the bytes as
                ' hexadecimal text: SHA-256 of "abc" gives the 64-character string checked in the
                ' tests.
                If _valorHash Is Nothing Then Return String.Empty
                Return UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(_valorHash)
            End Get
        End Property

#End Region

#Region "     Metodos "

        ''' <summary>
        ''' Calcula el valor [hash] de todo el flujo
        ''' </summary>
        Public Sub CalculoSincrono() Implements IHashCalculos.CalculoSincrono
            ' A seekable stream is rewound so that a repeated call hashes the whole content again
            ' instead of starting where the last read stopped. A non-seekable stream is read from
            ' its current position. A Nothing stream throws here, which CanExecute guards against
            ' for command callers.
            If Me.Stream.CanSeek Then Me.Stream.Position = 0
            Using algoritmo As HashAlgorithm = CrearAlgoritmo()
                _valorHash = algoritmo.ComputeHash(Me.Stream)
            End Using
        End Sub

        ''' <summary>
        ''' Maps the chosen method to a new algorithm instance, which CalculoSincrono disposes after
        ''' each use. Values outside the five cases throw InvalidEnumArgumentException.
        ''' </summary>
        Private Function CrearAlgoritmo() As HashAlgorithm
            Select Case _valorHashMetodoCalculo
                Case HashMetodosE.Md5Hash
                    Return MD5.Create()
                Case HashMetodosE.Sha1Hash
                    Return SHA1.Create()
                Case HashMetodosE.Sha256Hash
                    Return SHA256.Create()
                Case HashMetodosE.Sha384Hash
                    Return SHA384.Create()
                Case HashMetodosE.Sha512Hash
                    Return SHA512.Create()
                Case Else
                    Throw New ComponentModel.InvalidEnumArgumentException("Hay que elegir un método de cálculo hash")
            End Select
        End Function

        Public MustOverride Function ToInforme() As String Implements IHashCalculos.ToInforme

#End Region

#Region "     ICommand "

        Public Event CanExecuteChanged As EventHandler Implements ICommand.CanExecuteChanged

        ''' <summary>
        ''' Execute does not check this itself. Calling it without a stream fails inside
        ''' CalculoSincrono.
        ''' </summary>
        Public Function CanExecute(parameter As Object) As Boolean Implements ICommand.CanExecute
            Return Me.Stream IsNot Nothing
        End Function

        Private Sub ICommand_Execute(parameter As Object) Implements ICommand.Execute
            CalculoSincrono()
        End Sub

#End Region

#Region "     IDisposable Support "

        ''' <summary>
        ''' Libera el flujo y el valor calculado
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Dispose also disposes the stream this object was given, so callers must not use that
            ' stream afterwards. Clearing the field makes a second Dispose call do nothing.
            If _stream IsNot Nothing Then
                _stream.Dispose()
                _stream = Nothing
            End If
            _valorHash = Nothing
        End Sub

#End Region

#Region "         variables globales del objeto       "

        ''' <summary>
        ''' Set once in the constructor, it selects the algorithm for every calculation.
        ''' </summary>
        Private ReadOnly _valorHashMetodoCalculo As HashMetodosE
        Private _stream As Stream
        Private _valorHash As Byte()

#End Region

    End Class
End Namespace
