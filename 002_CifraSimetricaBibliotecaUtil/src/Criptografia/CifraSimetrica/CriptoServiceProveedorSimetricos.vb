Imports System.ComponentModel
Imports System.Security.Cryptography

Namespace Criptografia.CifraSimetrica

    ''' <summary>
    ''' Proveedor de las transformaciones (cifrado y descifrado) del algoritmo elegido,
    ''' con la clave y el vector de inicialización (IV) que guarda <see cref="CifraSimetricaClave"/>
    ''' </summary>
    Public Class CriptoServiceProveedorSimetricos
        Inherits CifraSimetricaClave

        ''' <summary>
        ''' Key and IV go straight to CifraSimetricaClave. It keeps them and exposes them as
        ''' KeyMatriz and IVMatriz for the two transforms below.
        ''' </summary>
        Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal KeyBytes As Byte(), ByVal IVBytes As Byte())
            MyBase.New(algoritmoDeCifrado, KeyBytes, IVBytes)
        End Sub

        ''' <summary>
        ''' Same as the byte overload, except that the base class turns the hexadecimal text into
        ''' the key and IV arrays.
        ''' </summary>
        Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal KeyCadenaHexadecimal As String, ByVal IVCadenaHexadecimal As String)
            MyBase.New(algoritmoDeCifrado, KeyCadenaHexadecimal, IVCadenaHexadecimal)
        End Sub

        ''' <summary>
        ''' Each call builds a new algorithm object and disposes it when the Using block ends. The
        ''' returned transform belongs to the caller, who must dispose it.
        ''' </summary>
        Public Function CreateEncryptor() As ICryptoTransform
            Using algoritmo As SymmetricAlgorithm = CrearAlgoritmo()
                Return algoritmo.CreateEncryptor(Me.KeyMatriz, Me.IVMatriz)
            End Using
        End Function

        ''' <summary>
        ''' Mirrors CreateEncryptor with the same key and IV, so data encrypted by one instance
        ''' decrypts with any instance built from equal values.
        ''' </summary>
        Public Function CreateDecryptor() As ICryptoTransform
            Using algoritmo As SymmetricAlgorithm = CrearAlgoritmo()
                Return algoritmo.CreateDecryptor(Me.KeyMatriz, Me.IVMatriz)
            End Using
        End Function

        ''' <summary>
        ''' El algoritmo elegido, con el tamaño de bloque del IV (Rijndael admite IV de 16 a 32 bytes)
        ''' </summary>
        Private Function CrearAlgoritmo() As SymmetricAlgorithm
            Dim algoritmo As SymmetricAlgorithm
            Select Case Me.AlgoritmoDeCifrado
                Case AlgoritmosCifradoSimetricoE.Aes
                    algoritmo = New AesManaged
                Case AlgoritmosCifradoSimetricoE.DES
                    algoritmo = New DESCryptoServiceProvider
                Case AlgoritmosCifradoSimetricoE.TripleDES
                    algoritmo = New TripleDESCryptoServiceProvider
                Case AlgoritmosCifradoSimetricoE.RC2
                    algoritmo = New RC2CryptoServiceProvider
                Case AlgoritmosCifradoSimetricoE.Rijndael
                    algoritmo = New RijndaelManaged
                Case Else
                    ' Any value other than the five listed algorithms ends here, before any key is
                    ' used.
                    Throw New InvalidEnumArgumentException("Hay que elegir un algoritmo de cifrado simétrico")
            End Select
            ' The block size follows the IV length so that the cipher's block and the stored IV
            ' agree. For example, a 32-byte Rijndael IV gives 256 bits and a 16-byte AES IV gives
            ' 128. If the algorithm does not accept that length, this setter throws
            ' CryptographicException.
            algoritmo.BlockSize = Me.IVMatriz.Length * 8
            Return algoritmo
        End Function

    End Class
End Namespace
