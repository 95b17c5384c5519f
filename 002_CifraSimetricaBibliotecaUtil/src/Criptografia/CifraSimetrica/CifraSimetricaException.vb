Namespace Criptografia.CifraSimetrica

    ''' <summary>
    ''' Excepción que lanzan las clases de cifrado simétrico
    ''' </summary>
    <Serializable()>
    Public Class CifraSimetricaException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class
End Namespace
