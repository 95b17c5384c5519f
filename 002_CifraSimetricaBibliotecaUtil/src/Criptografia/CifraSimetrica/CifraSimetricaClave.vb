Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports CifraSimetricaBiblioteca.Util.Byte

Namespace Criptografia.CifraSimetrica

  ''' <summary>
  ''' Clase que almacena la clave y el  Vector de inicializacion   
  ''' </summary>
  ''' <remarks></remarks>
  <Serializable()>
  Public Class CifraSimetricaClave
    Inherits InfoClavesTamaños

#Region "Miembros Privados y propiedades derivadas de estos"
    ''' <summary>
    ''' Hex text of the key. Its public setter changes only this string: KeyMatriz keeps the bytes
    ''' computed at construction or by GenerateKey, and no validation runs again.
    ''' </summary>
    Private _key As String = String.Empty
    Public Property Key() As String
      Get
        Return _key
      End Get
      Set(ByVal value As String)
        _key = value
      End Set
    End Property

    Private _matrizKey As Byte()
    ''' <summary>
    ''' Returns a clone so callers cannot alter the stored key bytes. After Dispose the field is
    ''' Nothing, and the Clone call throws NullReferenceException.
    ''' </summary>
    Public ReadOnly Property KeyMatriz() As Byte()
      Get 'uso de Clone para que no se  la modifiquen
        Return CType(Me._matrizKey.Clone(), Byte())
      End Get
    End Property

    ''' <summary>
    ''' IV bytes, exposed through a clone in the same way as the key.
    ''' </summary>
    Private _matrizIV As Byte()
    Public ReadOnly Property IVMatriz() As Byte()
      Get 'uso de Clone para que no se  la modifiquen
        Return CType(Me._matrizIV.Clone(), Byte())
      End Get
    End Property

    ''' <summary>
    ''' Hex text of the IV; unlike Key, it can only be set inside the class.
    ''' </summary>
    Private _IV As String = String.Empty
    Public Property IV() As String
      Get
        Return _IV
      End Get
      Private Set(ByVal value As String)
        _IV = value
      End Set
    End Property
#End Region


#Region "Constructor de instancias"

    ''' <summary>
    ''' The order of checks matters. The base constructor first fills the legal sizes and throws for
    ''' None. ControlExistenciaClaves then resets the shared log, and the hex checks and
    ''' ControlTamañosKey append to it. All collected problems are thrown together as one
    ''' CifraSimetricaException, so a blank key logs both a "missing" and a "malformed" message.
    ''' </summary>
    Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal KeyCadenaHexadecimal As String, ByVal IVCadenaHexadecimal As String)
      MyBase.New(algoritmoDeCifrado)
      _key = KeyCadenaHexadecimal
      _IV = IVCadenaHexadecimal
      Me.ControlExistenciaClaves()

      'Key - Control de elementos no permitidos en la cadena hexadecimal
      Dim mensajeError As String = String.Empty

      If Not IsNumeroHexadecimal(Me.Key, mensajeError) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine(mensajeError)
      End If

      'IV - Control de elementos no permitidos en la cadena hexadecimal
      mensajeError = String.Empty
      If Not IsNumeroHexadecimal(Me.IV, mensajeError) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine(mensajeError)
      End If

      Me.ControlTamañosKey()

      If MyBase.LogIsMensajeUnError Then
        'si existe algun error, se genera una excepcion
        Throw New CifraSimetricaException(MyBase.LogToString)
      End If
      ' Bytes are parsed only after every check has passed, so UtilConversionBytes never receives
      ' hex text that failed validation here.
      Me._matrizKey = UtilConversionBytes.CadenaConNumerosHexadecimalesToMatrizBytes(Me.Key)
      Me._matrizIV = UtilConversionBytes.CadenaConNumerosHexadecimalesToMatrizBytes(Me.IV)
    End Sub

    ''' <summary>
    ''' The caller's arrays are stored by reference, not cloned, so later changes by the caller show
    ''' through KeyMatriz and IVMatriz. The hex strings are derived from the bytes and go through
    ''' the same checks as the string constructor. For example, an 8-byte DES key becomes 16 hex
    ''' digits, which is 8 bytes against a 64/8 = 8 byte legal size.
    ''' </summary>
    Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal KeyBytes As Byte(), ByVal IVBytes As Byte())
      MyBase.New(algoritmoDeCifrado)
      Me._matrizKey = KeyBytes
      Me._matrizIV = IVBytes

      Me._key = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(KeyBytes)
      Me._IV = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(IVBytes)

      Me.ControlExistenciaClaves()

      'Key - Control de elementos no permitidos en la cadena hexadecimal
      Dim mensajeError As String = String.Empty
      If Not IsNumeroHexadecimal(Me.Key, mensajeError) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine(mensajeError)
      End If

      'IV - Control de elementos no permitidos en la cadena hexadecimal
      mensajeError = String.Empty
      If Not IsNumeroHexadecimal(Me.IV, mensajeError) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine(mensajeError)
      End If
      Me.ControlTamañosKey()

      If MyBase.LogIsMensajeUnError Then
        'si existe algun error, se genera una excepcion
        Throw New CifraSimetricaException(MyBase.LogToString)
      End If
    End Sub

#Region "final chico - Constructor auxiliar para el MEMENTO"
    ''' <summary>
    ''' Copy constructor for the memento. It rebuilds the legal sizes from the source algorithm,
    ''' then copies every field directly. The copy therefore shares the source's key and IV arrays
    ''' and carries over its log and its disposed flag. No validation is rerun; only a copied error
    ''' flag makes it throw.
    ''' </summary>
    Public Sub New(ByVal objInfoClaves As CifraSimetricaClave)
      MyBase.New(objInfoClaves.AlgoritmoDeCifrado)
      Me.AlgoritmoDeCifrado = objInfoClaves.AlgoritmoDeCifrado

      Me._DisposedValueDerivada = objInfoClaves._DisposedValueDerivada
      Me._IV = objInfoClaves._IV
      Me._key = objInfoClaves._key
      Me._matrizIV = objInfoClaves._matrizIV
      Me._matrizKey = objInfoClaves._matrizKey


      Me.LogIsMensajeUnError = objInfoClaves.LogIsMensajeUnError
      Me.LogAccesoObjetoStringBuilder = objInfoClaves.LogAccesoObjetoStringBuilder

      If MyBase.LogIsMensajeUnError Then
        'si existe algun error, se genera una excepcion
        Throw New CifraSimetricaException(MyBase.LogToString)
      End If
    End Sub
#End Region

#End Region

#Region "Funciones estaticas de Cifra y descifrado simétrico "

    ''' <summary>
    ''' Replaces the key with a random one of the provider's default length and refreshes its hex
    ''' text. The IV is untouched, and neither the size check nor the key-equals-IV check is
    ''' repeated.
    ''' </summary>
    Public Sub GenerateKey()
      Me._matrizKey = CifraSimetricaClave.GenerateKey(Me.AlgoritmoDeCifrado)
      Me._key = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(Me._matrizKey)
    End Sub

    ''' <summary>
    ''' IV counterpart of GenerateKey: it refreshes both the bytes and the hex text, with no checks
    ''' rerun.
    ''' </summary>
    Public Sub GenerateIV()
      Me._matrizIV = CifraSimetricaClave.GenerateIV(Me.AlgoritmoDeCifrado)
      Me._IV = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(Me._matrizIV)
    End Sub

    ''' <summary>
    ''' Creates the provider for the algorithm and lets it produce a random key of its default
    ''' length. That is 32 bytes for AesManaged and RijndaelManaged, 24 for TripleDES, 16 for RC2
    ''' and 8 for DES. None is rejected with its own message, and Case Else catches values that are
    ''' not enumeration members.
    ''' </summary>
    Public Shared Function GenerateKey(ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE) As Byte()
      Dim retorno() As Byte
      Select Case algoritmoCifrado
        Case AlgoritmosCifradoSimetricoE.DES
          Dim encriptado As New DESCryptoServiceProvider
          encriptado.GenerateKey()
          retorno = encriptado.Key
        Case AlgoritmosCifradoSimetricoE.TripleDES
          Dim encriptado As New TripleDESCryptoServiceProvider
          encriptado.GenerateKey()
          retorno = encriptado.Key
        Case AlgoritmosCifradoSimetricoE.RC2
          Dim encriptado As New RC2CryptoServiceProvider
          encriptado.GenerateKey()
          retorno = encriptado.Key
        Case AlgoritmosCifradoSimetricoE.Rijndael
          Dim encriptado As New RijndaelManaged
          encriptado.GenerateKey()
          retorno = encriptado.Key
        Case AlgoritmosCifradoSimetricoE.Aes
          Dim encriptado As New AesManaged
          encriptado.GenerateKey()
          retorno = encriptado.Key
        Case AlgoritmosCifradoSimetricoE.None
          Throw New InvalidEnumArgumentException("Hay que elegir un algoritmo de cifrado")
        Case Else
          Throw New InvalidEnumArgumentException( _
         "¡¡¡ OJITO !!!Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", _
         algoritmoCifrado, algoritmoCifrado.GetType)
      End Select

      Return retorno
    End Function

    ''' <summary>
    ''' The IV length equals the provider's block size: 16 bytes for AES, and 8 for DES, TripleDES
    ''' and RC2.
    ''' </summary>
    Public Shared Function GenerateIV(ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE) As Byte()
      Dim retorno() As Byte
      Select Case algoritmoCifrado
        Case AlgoritmosCifradoSimetricoE.DES
          Dim encriptado As New DESCryptoServiceProvider
          encriptado.GenerateIV()
          retorno = encriptado.IV
        Case AlgoritmosCifradoSimetricoE.TripleDES
          Dim encriptado As New TripleDESCryptoServiceProvider
          encriptado.GenerateIV()
          retorno = encriptado.IV
        Case AlgoritmosCifradoSimetricoE.RC2
          Dim encriptado As New RC2CryptoServiceProvider
          encriptado.GenerateIV()
          retorno = encriptado.IV
        Case AlgoritmosCifradoSimetricoE.Rijndael
          Dim encriptado As New RijndaelManaged
          ' Rijndael's block size is raised to its largest legal value, 256 bits, before
          ' generating, so its IV is 32 bytes. This still lies inside the 128 to 256 bit block
          ' range that ControlTamañosKey accepts for Rijndael.
          encriptado.BlockSize = encriptado.LegalBlockSizes(0).MaxSize
          encriptado.GenerateIV()
          retorno = encriptado.IV
        Case AlgoritmosCifradoSimetricoE.Aes
          Dim encriptado As New AesManaged
          encriptado.GenerateIV()
          retorno = encriptado.IV
        Case AlgoritmosCifradoSimetricoE.None
          Throw New InvalidEnumArgumentException("Hay que elegir un algoritmo de cifrado")
        Case Else
          Throw New InvalidEnumArgumentException( _
         "¡¡¡ OJITO !!!Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", _
         algoritmoCifrado, algoritmoCifrado.GetType)
      End Select

      Return retorno
    End Function

#End Region

#Region "Funciones privadas auxiliares para el constructor"

    ''' <summary>
    ''' Must run first among the checks, because LogReset discards anything logged before it. It
    ''' flags a blank key or IV and writes the Ok line only when both are present.
    ''' </summary>
    Private Sub ControlExistenciaClaves()
      Me.LogReset()
      If String.IsNullOrWhiteSpace(Me.Key) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine("PROBLEMA - Falta la clave de cifrado")
      End If
      If String.IsNullOrWhiteSpace(Me.IV) Then
        MyBase.LogIsMensajeUnError = True
        MyBase.LogWriteLine("PROBLEMA - Falta el vector de incializacion IV")
      End If
      If Not MyBase.LogIsMensajeUnError Then
        MyBase.LogWriteLine("Claves - Control existencia  - Ok ")
      End If
    End Sub
    ''' <summary>
    ''' Control del tamaño Key y IV
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlTamañosKey()
      'control de tamaños
      If Not MyBase.LogIsMensajeUnError Then
        ' Blanks between byte pairs pass IsNumeroHexadecimal, so only the digits are counted.
        Dim longitudKey As Integer = Me.Key.Count(Function(caracter) Not Char.IsWhiteSpace(caracter))
        Dim longitudIV As Integer = Me.IV.Count(Function(caracter) Not Char.IsWhiteSpace(caracter))
        ' Runs only when earlier checks passed, so both texts are even-length hex. Digit counts
        ' are halved to bytes and compared with the legal sizes, which are in bits, divided by 8.
        ' For AES, 64 digits give 32 bytes, inside 16..32, and pass; 72 digits give 36 bytes and
        ' are logged. Only the range is checked, so 40 digits (20 bytes) also pass.
        If ((longitudKey / 2)) < (Me.LegalMinKeySize / 8) Then
          MyBase.LogIsMensajeUnError = True
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "La clave, tiene un tamaño de {0} bytes", ((longitudKey) / 2) * 8))
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "y no coincide con su tamaño mínimo legal que es de {0} bytes", Me.LegalMinKeySize))
        End If

        If ((longitudKey / 2)) > (Me.LegalMaxKeySize / 8) Then
          MyBase.LogIsMensajeUnError = True
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "La clave, tiene un tamaño de {0} bytes", ((longitudKey) / 2) * 8))
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "y no coincide con su tamaño máximo legal que es de {0} bytes", Me.LegalMaxKeySize))
        End If

        ' The IV is held to the block size range the same way. For AES, whose block minimum and
        ' maximum are both 128 bits, exactly 32 hex digits are accepted.
        If ((longitudIV / 2)) < (Me.LegalMinBlockSize / 8) Then
          MyBase.LogIsMensajeUnError = True
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "El vetor de inicializacion (IV), tiene un tamaño de {0} bytes", ((longitudIV) / 2) * 8))
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "y no coincide con su tamaño mínimo legal que es de {0} bytes", Me.LegalMinBlockSize))
        End If

        If ((longitudIV / 2)) > (Me.LegalMaxBlockSize / 8) Then
          MyBase.LogIsMensajeUnError = True
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
           "El vetor de inicializacion (IV), tiene un tamaño de {0} bytes", ((longitudIV) / 2) * 8))
          MyBase.LogWriteLine(String.Format(CultureInfo.CurrentCulture, _
          "y no coincide con su tamaño máximo legal que es de {0} bytes", Me.LegalMaxBlockSize))
        End If
        ' Key and IV texts are compared exactly as written, including case and spacing.
        If Me.Key = Me.IV Then
          MyBase.LogIsMensajeUnError = True
          MyBase.LogWriteLine("PROBLEMA de seguridad- La Clave de cifrado y el vector de incializacion IV son iguales")
        End If
        If Not MyBase.LogIsMensajeUnError Then
          MyBase.LogWriteLine("Claves - Control de tamaños - Ok ")
        End If
      End If
    End Sub


    ''' <summary>
    ''' Shared check that returns True when the text, with all whitespace removed, is a non-empty,
    ''' even-length run of 0-9, A-F or a-f. Otherwise it returns False with a reason in
    ''' outputMensajeError, which is cleared on entry. Example: "0A 1b" becomes "0A1b" and passes,
    ''' "ABC" fails the even-length rule, and "0G" fails the character rule.
    ''' </summary>
    Public Shared Function IsNumeroHexadecimal(ByVal cadenaHexadecimal As String, ByRef outputMensajeError As String) As Boolean
      Dim retorno As Boolean
      outputMensajeError = String.Empty


      Using log As New StringWriter(CultureInfo.CurrentCulture)
        'captura de errores de la propia funcion (mal formada...)
        If String.IsNullOrWhiteSpace(cadenaHexadecimal) Then
          log.WriteLine("La cadena Hexadecimal esta mal formada")
          log.WriteLine("no puede tener un valor vacio o de espacios en blanco")
          log.Flush()
          outputMensajeError = log.ToString
          retorno = False
          Return retorno
        End If

        'cadena hexa formateada sin espacios
        Dim CadenaHexadecimalConEspaciosSinEspacios As New Text.StringBuilder(cadenaHexadecimal.Length)
        ' Whitespace anywhere is dropped, not only between pairs, so "0 A1 B" is checked as
        ' "0A1B".
        For Each caracter As Char In cadenaHexadecimal
          If Not Char.IsWhiteSpace(caracter) Then
            CadenaHexadecimalConEspaciosSinEspacios.Append(caracter)
          End If
        Next
        cadenaHexadecimal = CadenaHexadecimalConEspaciosSinEspacios.ToString
        CadenaHexadecimalConEspaciosSinEspacios = Nothing

        'La cadena tiene que tener un numero par de elementos
        If (cadenaHexadecimal.Length Mod 2) <> 0 Then
          log.WriteLine("La cadena Hexadecimal [{0}] esta mal formada", cadenaHexadecimal)
          log.WriteLine("La  cadena tiene que tener un numero par de elementos")
          log.WriteLine("porque los numeros hexademimales (por construccion) van siempre por parejas")
          log.WriteLine("La cadena tiene un tamaño de {0} caracteres ({1} bytes)", cadenaHexadecimal.Length * 8, cadenaHexadecimal.Length * 8)
          log.Flush()
          outputMensajeError = log.ToString
          retorno = False
          Return retorno
        End If

        'Caracteres Legales para los numeros hexadecimales
        Dim ListaCaracteresLegalesHexadecimales() As Char = {"0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, _
                                                             "A"c, "B"c, "C"c, "D"c, "E"c, "F"c, _
                                                             "a"c, "b"c, "c"c, "d"c, "e"c, "f"c}
        'Control que todos los elementos de la cadena esten dentro de los caracteres legales
        Dim caracterLegal As Boolean
        ' Stops at the first illegal character; each character is matched by a linear scan of the
        ' 22-entry list.
        For Each caracter As Char In cadenaHexadecimal
          caracterLegal = False
          For control As Integer = ListaCaracteresLegalesHexadecimales.GetLowerBound(0) To ListaCaracteresLegalesHexadecimales.GetUpperBound(0)
            If caracter = ListaCaracteresLegalesHexadecimales(control) Then
              caracterLegal = True
              Exit For
            End If
          Next

          'Mensaje Error, el carater a no es legal para la cadena hexadecimal
          If Not caracterLegal Then
            log.WriteLine("La cadena Hexadecimal [{0}] esta mal formada", cadenaHexadecimal)
            log.WriteLine("Contiene algun(os) caracteres que no son caracteres Hexadecimales")
            log.Flush()
            outputMensajeError = log.ToString
            retorno = False
            Return retorno
          End If
        Next

        'LA CADENA ES UN NUMERO HEXADECIMAL CORRECTO
        retorno = True
      End Using
      Return retorno

    End Function

#End Region

#Region "Metodo IDispose"

    ''' <summary>
    ''' Not serialized, so a deserialized instance starts out not disposed.
    ''' </summary>
    <NonSerialized()>
    Private _DisposedValueDerivada As Boolean
    ''' <summary>
    ''' Runs only once. When called with True it drops the key and IV, after which KeyMatriz and
    ''' IVMatriz throw. It passes False to InfoClavesTamaños, so the algorithm and legal sizes held
    ''' there are kept.
    ''' </summary>
    Protected Overrides Sub Dispose(realizado As Boolean)
      If Not _DisposedValueDerivada Then
        _DisposedValueDerivada = True
        If realizado Then
          ' Poner a null objetos grandes.
          _key = Nothing
          _IV = Nothing
          _matrizIV = Nothing
          _matrizKey = Nothing

        End If
        MyBase.Dispose(False)
      End If
    End Sub
#End Region

  End Class 'Fin de la clase

End Namespace
