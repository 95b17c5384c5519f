Imports System.Security.Cryptography

Namespace Criptografia.CifraSimetrica

    ''' <summary>
    ''' Obtiene la clave y el vector de inicialización (IV) de un algoritmo a partir de una palabra semilla
    ''' </summary>
    Public NotInheritable Class AuxClaves

        ''' <summary>
        ''' Sal fija: la misma palabra y el mismo algoritmo dan siempre las mismas claves
        ''' </summary>
        Private Shared ReadOnly SAL As Byte() = System.Text.Encoding.UTF8.GetBytes("CifraSimetricaBiblioteca")
        Private Const ITERACIONES As Integer = 1000

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Clave del tamaño máximo legal y IV del tamaño de bloque mínimo legal del algoritmo,
        ''' derivados (PBKDF2) de la palabra semilla
        ''' </summary>
        Public Shared Function GetClaves(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal palabraSemilla As String) As CifraSimetricaClave
            Using tamaños As New InfoClavesTamaños(algoritmoDeCifrado)
                Using derivador As New Rfc2898DeriveBytes(palabraSemilla, SAL, ITERACIONES)
                    Dim key As Byte() = derivador.GetBytes(tamaños.LegalMaxKeySize \ 8)
                    Dim IV As Byte() = derivador.GetBytes(tamaños.LegalMinBlockSize \ 8)
                    Return New CifraSimetricaClave(algoritmoDeCifrado, key, IV)
                End Using
            End Using
        End Function

    End Class
End Namespace
