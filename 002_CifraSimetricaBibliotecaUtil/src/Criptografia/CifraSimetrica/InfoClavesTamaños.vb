Imports CifraSimetricaBiblioteca.Util.Log
Imports System.ComponentModel
Imports System.Security.Cryptography

Namespace Criptografia.CifraSimetrica

  ''' <summary>
  ''' Serializable base that, for one algorithm, reads the legal key and block sizes in bits from
  ''' the matching .NET provider. It sits on the inherited SbSencillo log that derived classes write
  ''' validation messages into.
  ''' </summary>
  <Serializable()>
  Public Class InfoClavesTamaños
    Inherits SbSencillo

#Region "Miembros Privados y propiedades derivadas de estos"
    ''' <summary>
    ''' The setter is protected, so only this class and derived ones can change the algorithm after
    ''' construction. The legal sizes are not recomputed when it changes.
    ''' </summary>
    Private _algoritmoDeCifrado As AlgoritmosCifradoSimetricoE

    Public Property AlgoritmoDeCifrado() As AlgoritmosCifradoSimetricoE
      Protected Set(ByVal value As AlgoritmosCifradoSimetricoE)
        _algoritmoDeCifrado = value
      End Set
      Get
        Return _algoritmoDeCifrado
      End Get
    End Property

    Private _LegalMinKeySize As Integer = 0
    ''' <summary>
    ''' Unlike the other sizes, its setter is public, so outside code can move the lower bound that
    ''' the key size check in CifraSimetricaClave relies on.
    ''' </summary>
    Public Property LegalMinKeySize() As Integer
      Get
        Return _LegalMinKeySize
      End Get
      Set(value As Integer)
        _LegalMinKeySize = value
      End Set
    End Property

    Private _LegalMaxKeySize As Integer = 0
    Public Property LegalMaxKeySize() As Integer
      Protected Set(ByVal value As Integer)
        _LegalMaxKeySize = value
      End Set
      Get
        Return _LegalMaxKeySize
      End Get
    End Property

    Private _LegalMinBlockSize As Integer = 0
    Public Property LegalMinBlockSize() As Integer
      Protected Set(ByVal value As Integer)
        _LegalMinBlockSize = value
      End Set
      Get
        Return _LegalMinBlockSize
      End Get
    End Property

    Private _LegalMaxBlockSize As Integer = 0
    Public Property LegalMaxBlockSize() As Integer
      Protected Set(ByVal value As Integer)
        _LegalMaxBlockSize = value
      End Set
      Get
        Return _LegalMaxBlockSize
      End Get
    End Property
#End Region

#Region "Constructor de instancias"
    ''' <summary>
    ''' Resets the inherited log, then fills all four sizes. None, or a value outside the
    ''' enumeration, throws here before any derived constructor code runs.
    ''' </summary>
    Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE)
      MyBase.New()
      Me.LogReset()
      _algoritmoDeCifrado = algoritmoDeCifrado
      'Calcular los tamaños legales que tiene la clave
      Me.CalculosTamañosKey()
    End Sub
#End Region

#Region "Funciones privadas auxiliados para el constructor"
    ''' <summary>
    ''' Each branch creates a throwaway provider only to read its LegalKeySizes and LegalBlockSizes,
    ''' then disposes it. Every loop pass overwrites the fields, so the last KeySizes entry wins;
    ''' these providers report one entry each. Example: TripleDES gives keys of 128..192 and blocks
    ''' of 64..64, and AES gives keys of 128..256 and blocks of 128..128. The step size inside each
    ''' range is not kept.
    ''' </summary>
    Private Sub CalculosTamañosKey()

      Dim tamaños As KeySizes
      Select Case Me._algoritmoDeCifrado
        Case AlgoritmosCifradoSimetricoE.Aes
          Dim Encriptado As New AesManaged
          'Key
          For Each tamaños In Encriptado.LegalKeySizes
            Me._LegalMinKeySize = tamaños.MinSize
            Me._LegalMaxKeySize = tamaños.MaxSize
          Next

          'BlockSize o IV
          For Each tamaños In Encriptado.LegalBlockSizes
            Me._LegalMinBlockSize = tamaños.MinSize
            Me._LegalMaxBlockSize = tamaños.MaxSize
          Next
          Encriptado.Dispose()
        Case AlgoritmosCifradoSimetricoE.RC2
          Dim Encriptado As New RC2CryptoServiceProvider
          'Key
          For Each tamaños In Encriptado.LegalKeySizes
            Me._LegalMinKeySize = tamaños.MinSize
            Me._LegalMaxKeySize = tamaños.MaxSize
          Next

          'BlockSize o IV
          For Each tamaños In Encriptado.LegalBlockSizes
            Me._LegalMinBlockSize = tamaños.MinSize
            Me._LegalMaxBlockSize = tamaños.MaxSize
          Next
          Encriptado.Dispose()
        Case AlgoritmosCifradoSimetricoE.DES
          Dim Encriptado As New DESCryptoServiceProvider
          'Key
          For Each tamaños In Encriptado.LegalKeySizes
            Me._LegalMinKeySize = tamaños.MinSize
            Me._LegalMaxKeySize = tamaños.MaxSize
          Next

          'BlockSize o IV
          For Each tamaños In Encriptado.LegalBlockSizes
            Me._LegalMinBlockSize = tamaños.MinSize
            Me._LegalMaxBlockSize = tamaños.MaxSize
          Next
          Encriptado.Dispose()
        Case AlgoritmosCifradoSimetricoE.TripleDES
          Dim Encriptado As New TripleDESCryptoServiceProvider
          'Key
          For Each tamaños In Encriptado.LegalKeySizes
            Me._LegalMinKeySize = tamaños.MinSize
            Me._LegalMaxKeySize = tamaños.MaxSize
          Next

          'BlockSize o IV
          For Each tamaños In Encriptado.LegalBlockSizes
            Me._LegalMinBlockSize = tamaños.MinSize
            Me._LegalMaxBlockSize = tamaños.MaxSize
          Next
          Encriptado.Dispose()
        Case AlgoritmosCifradoSimetricoE.Rijndael
          Dim Encriptado As New RijndaelManaged
          'Key
          For Each tamaños In Encriptado.LegalKeySizes
            Me._LegalMinKeySize = tamaños.MinSize
            Me._LegalMaxKeySize = tamaños.MaxSize
          Next

          'BlockSize o IV
          For Each tamaños In Encriptado.LegalBlockSizes
            Me._LegalMinBlockSize = tamaños.MinSize
            Me._LegalMaxBlockSize = tamaños.MaxSize
          Next
          Encriptado.Dispose()
        Case AlgoritmosCifradoSimetricoE.None
          Throw New InvalidEnumArgumentException("Hay que elegir un algoritmo de cifrado simétrico")
        Case Else
          Throw New InvalidEnumArgumentException( _
            "¡¡¡ OJITO !!!Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", _
            _algoritmoDeCifrado, _algoritmoDeCifrado.GetType)
      End Select
      tamaños = Nothing
    End Sub
#End Region

#Region "Metodo IDispose"
    ''' <summary>
    ''' Not serialized, so deserialized copies are never marked disposed.
    ''' </summary>
    <NonSerialized()>
    Private _DisposedValueDerivada As Boolean
    ''' <summary>
    ''' Runs only once. When called with True it resets the algorithm to None and all four sizes to
    ''' 0. In either case it then calls the SbSencillo Dispose with False.
    ''' </summary>
    Protected Overrides Sub Dispose(realizado As Boolean)
      If Not _DisposedValueDerivada Then
        _DisposedValueDerivada = True
        If realizado Then
          ' Poner a null objetos grandes.
          Me._algoritmoDeCifrado = AlgoritmosCifradoSimetricoE.None
          Me._LegalMinBlockSize = 0
          Me._LegalMinKeySize = 0
          Me._LegalMaxBlockSize = 0
          Me._LegalMaxKeySize = 0
        End If
        MyBase.Dispose(False)
      End If
    End Sub
#End Region


  End Class
End Namespace
