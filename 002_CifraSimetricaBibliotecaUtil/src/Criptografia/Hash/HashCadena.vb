Imports System.Text
Namespace Criptografia.Hash

    ''' <summary>
    ''' Clase que calcula el hash de una cadena de texto
    ''' </summary>
    Public Class HashCadena : Inherits HashBaseCalculosAsincronos

#Region "     Constructor                 "

        ''' <summary>
        ''' Estructura minima de control [Casi Final]
        ''' </summary>
        Protected Sub New(tipoValorHash As HashMetodosE)
            MyBase.New(tipoValorHash)
        End Sub


        ''' <summary>
        ''' Constructor por defecto
        ''' </summary>
        Public Sub New(cadena As String, metodoHash As HashMetodosE)
            'La properties protected en el constructor por defecto
            MyBase.New(metodoHash)
            Me.CadenaOriginal = cadena
        End Sub

#End Region

#Region "         Propiedades                 "
        ''' <summary>
        ''' Cadena original que se quiere calcular su Hash
        ''' </summary>
        Private _cadenaOriginal As String
        Public Property CadenaOriginal As String
            Get
                Return Me._cadenaOriginal
            End Get
            Private Set(value As String)
                Me._cadenaOriginal = value
                Me.Stream = New System.IO.MemoryStream(ConvertBack(value))
            End Set
        End Property
#End Region


        Public Function ConvertBack(cadena As String) As Byte()
            Return Encoding.GetEncoding(28591).GetBytes(cadena)
        End Function

#Region "         metodos públicos            "
        ''' <summary>
        ''' Informe de resultados del Hash con cadena Original
        ''' </summary>
        Public Overrides Function ToInforme() As String
            Dim resultado As String

            Using sw As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)
                sw.WriteLine(" ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" Hash de una cadena ")
                sw.WriteLine(" ----------------------------------- ")
                sw.WriteLine(" ")

                sw.WriteLine("{0,-16} [{1}]", "Fecha UTC       ", Date.UtcNow.ToString("F"))

                If (Me._cadenaOriginal.Length > 150) Then
                    sw.WriteLine("{0,-16} [{1}]", "Cadena Original ", "Demasiado larga. No se representa en este informe")
                Else
                    sw.WriteLine("{0,-16} [{1}]", "Cadena Original ", CadenaOriginal)
                End If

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
        ''' Metodo que libera los recursos del objeto
        ''' dispose de la clase HashCadena
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)

            If Not _disposedValue Then

                ' libera recursos no administrados que posee el objeto aquí.
                Me._cadenaOriginal = Nothing

                ' elimina recursos administrados que posee el objeto aquí llamando a Dispose 
                ' de objetos contenidos.
                Me.Dispose()
            End If

            _disposedValue = True

        End Sub
#End Region

#Region "         variables globales          "

        'recursos administrados
#Disable Warning IDE0052 ' Quitar miembros privados no leídos
        Private _disposedValue As Boolean = False
#Enable Warning IDE0052 ' Quitar miembros privados no leídos

#End Region


    End Class

End Namespace
