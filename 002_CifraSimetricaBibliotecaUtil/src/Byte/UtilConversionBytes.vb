' Converts byte arrays to and from three text forms: characters, comma-separated three-digit
' decimal numbers, and runs of two-character hexadecimal numbers. It also converts single values
' among Integer, Byte and Char. Each text form has a writer and a reader that are paired so the
' reader accepts what the writer produces: the decimal reader tolerates the space the writer puts
' after each comma, and the hex reader strips any spaces the writer inserts. MatrizBytesEquals is
' the comparison the self-tests use to check each round trip. The public Test gathers the results
' of three private round-trip checks and several single-value checks into a text report, which it
' returns rather than prints.
Namespace [Byte]
Public NotInheritable Class UtilConversionBytes

    ''' <summary>
    ''' The private constructor keeps the class from being instantiated, because every member is
    ''' Shared.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Maps each byte to the Char with the same code value, so the output array has the same length
    ''' and order as the input.
    ''' </summary>
    Public Shared Function MatrizBytesToMatrizChar(ByVal matrizBytes() As Byte) As Char()

        Dim i As Integer
        Dim unChar As Char
        Dim matrizChar() As Char

        ' ReDim with the upper bound gives exactly as many slots as bytes. For an empty input the
        ' bound is -1, so the result is an empty array.
        ReDim matrizChar(matrizBytes.GetUpperBound(0))

        i = 0
        For Each unByte As Byte In matrizBytes
            ' Convert.ToChar on a Byte cannot fail, because every value from 0 to 255 is a valid
            ' Char.
            unChar = Convert.ToChar(unByte)
            matrizChar(i) = unChar

            i += 1
        Next

        Return matrizChar

    End Function

    ''' <summary>
    ''' This is the inverse of MatrizBytesToMatrizChar. It succeeds only when every character's code
    ''' is 255 or lower.
    ''' </summary>
    Public Shared Function MatrizCharToMatrizBytes(ByVal matrizChar() As Char) As Byte()

        Dim i As Integer
        Dim unByte As Byte
        Dim matrizBytes() As Byte

        ' Sizing by the upper bound keeps the output the same length as the input, including the
        ' empty case.
        ReDim matrizBytes(matrizChar.GetUpperBound(0))

        i = 0
        For Each unChar As Char In matrizChar
            ' Convert.ToByte raises OverflowException for any Char above 255, which aborts the
            ' whole conversion and returns no partial array.
            unByte = Convert.ToByte(unChar)
            matrizBytes(i) = unByte

            i += 1
        Next

        Return matrizBytes

    End Function

    ''' <summary>
    ''' Convertir un valor numerico ENTERO  en un numero equivalente Byte
    ''' </summary>
    Public Shared Function IntegerToByte(ByVal numero As Integer) As Byte

        ' The explicit range check means a value outside 0 to 255 produces this exception with a
        ' readable message, so the OverflowException from Convert.ToByte is never reached.
        If numero > Byte.MaxValue OrElse numero < Byte.MinValue Then
            Throw New ArgumentOutOfRangeException(String.Format(Globalization.CultureInfo.CurrentCulture, "El numero recibido [{0}] excede del rango permitido para un valor byte que es entre [0] y [255] ", numero))
        End If

        Return Convert.ToByte(numero)

    End Function
    ''' <summary>
    ''' Convertir un numero Byte a un valor numerico de tipo entero
    ''' </summary>
    Public Shared Function ByteToInteger(ByVal unByte As Byte) As Integer

        Return Convert.ToInt32(unByte)

    End Function
    ''' <summary>
    ''' Devolver el valor numerico de una caracter Unicode
    ''' </summary>
    Public Shared Function CharToInteger(ByVal caracter As Char) As Integer

        ' Accepts any Char and returns its UTF-16 code value, so the result can exceed 255.
        ' Feeding that result back into IntegerToChar would then throw.
        Return Convert.ToInt32(caracter)

    End Function
    ''' <summary>
    ''' Convierte un numero entero (0 a 255) en un caracter UNICODE
    ''' </summary>
    Public Shared Function IntegerToChar(ByVal numero As Integer) As Char

        ' Values are limited to the Byte range even though a Char can hold larger codes, so this
        ' function and ByteToChar cover the same 256 characters.
        If numero > Byte.MaxValue OrElse numero < Byte.MinValue Then
            Throw New ArgumentOutOfRangeException(String.Format(Globalization.CultureInfo.CurrentCulture, "El numero recibido [{0}] excede del rango permitido para un valor byte que es entre [0] y [255] ", numero))
        End If
        ' For example, &H41 passes the check and becomes "A"c, as Test verifies.
        Return Convert.ToChar(numero)

    End Function
    ''' <summary>
    ''' Devolver el numero BYTE ASCII de un carater UNICODE
    ''' </summary>
    Public Shared Function CharToByte(ByVal caracter As Char) As Byte

        ' Convert.ToByte raises OverflowException for a Char whose code is above 255. This
        ' function has no range check of its own.
        Return Convert.ToByte(caracter)

    End Function
    ''' <summary>
    ''' Devolver el caracter UNICODE que
    ''' representa un numero BYTE ASCII
    ''' </summary>
    Public Shared Function ByteToChar(ByVal unByte As Byte) As Char

        ' Every byte maps to a Char, so this call cannot fail.
        Return Convert.ToChar(unByte)

    End Function
    ''' <summary>
    ''' Returns True only when both arrays have the same length and equal bytes at every position.
    ''' Two empty arrays compare as equal.
    ''' </summary>
    Public Shared Function MatrizBytesEquals(ByVal matrizUno() As Byte, ByVal matrizDos() As Byte) As Boolean

        Dim resultado As Boolean = True

        ' Checking the lengths first means the loop below can index matrizDos with matrizUno's
        ' bounds without going out of range.
        If matrizUno.Length = matrizDos.Length Then

            ' Comprobamos las diversas posiciones de la matriz byte
            For i As Integer = matrizUno.GetLowerBound(0) To matrizUno.GetUpperBound(0)

                ' The loop stops at the first differing position, because one mismatch already
                ' decides the result.
                If matrizUno(i) <> matrizDos(i) Then
                    resultado = False
                    Exit For
                End If

            Next

        Else
            resultado = False
        End If

        Return resultado
    End Function

    Public Shared Function MatrizBytesToCadenaConCarateres(ByVal matrizBytes() As Byte) As String

        ' The same code page is used here and in CadenaConCarateresToMatrizBytes, so text produced
        ' by one function converts back through the other.
        Return System.Text.Encoding.GetEncoding(28591).GetString(matrizBytes)

    End Function

    Public Shared Function CadenaConCarateresToMatrizBytes(ByVal cadena As String) As Byte()

        ' This is the reverse of MatrizBytesToCadenaConCarateres and uses the same encoding, so
        ' TestCadenaCarateresToBytes can check both directions against one pair of values.
        Return System.Text.Encoding.GetEncoding(28591).GetBytes(cadena)
    End Function
    ''' <summary>
    ''' Self-test for the character conversions, reached only through Test. It writes a header, runs
    ''' both directions against fixed data, and returns the report text.
    ''' </summary>
    Private Shared Function TestCadenaCarateresToBytes() As String


        Using salida As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)

            ' The name is built through reflection, so the header shows the module, the declaring
            ' type and this method.
            Dim nombreTest As String = ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name

            salida.WriteLine("Test: " & nombreTest)
            ' The report contains the current time, so two runs never produce identical text.
            ' Compare only the OK and PROBLEMAS lines when checking results.
            salida.WriteLine("FECHA (UTC)  : " & DateTime.Now.ToUniversalTime.ToString(Globalization.CultureInfo.CurrentCulture))
            salida.WriteLine("FECHA (Local): " & DateTime.Now.ToLongDateString() & " a las " & DateTime.Now.ToLongTimeString & " horas")
            salida.WriteLine()


            Dim cadenaPlana As String
            Dim matrizBytesPlana() As Byte
            Dim cadenaSalida As String
            Dim matrizBytesSalida() As Byte


            cadenaPlana = "ESTOESUNACADENAQUETIENE32CARACTE"
            ' The test treats the string above and this array as the expected counterparts of each
            ' other, so each one is the input for one direction and the expected output for the
            ' other.
            matrizBytesPlana = New Byte() {69, 83, 84, 79, 69, 83, 85, 78, 65, 67, 65, 68, 69, 78, 65, 81, 85, 69, 84, 73, 69, 78, 69, 51, 50, 67, 65, 82, 65, 67, 84, 69}

            salida.Write("Convertir MatrizBytesToCadenaConCarateres ")

            cadenaSalida = MatrizBytesToCadenaConCarateres(matrizBytesPlana)
            ' String.Equals with no options is an ordinal comparison, so even a difference in case
            ' counts as a failure.
            If String.Equals(cadenaSalida, cadenaPlana) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Texto        [{0}]", cadenaPlana)
                salida.WriteLine("Cadena Transformada [{0}]", cadenaSalida)
                salida.WriteLine("Cadena Esperada     [{0}]", cadenaPlana)
            End If

            salida.Write("Convertir CadenaConCarateresToMatrizBytes ")

            matrizBytesSalida = CadenaConCarateresToMatrizBytes(cadena:=cadenaPlana)
            ' When the arrays differ, the report lists both of them as decimal text, because the
            ' raw bytes may not print legibly.
            If MatrizBytesEquals(matrizBytesSalida, matrizBytesPlana) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Texto        [{0}]", cadenaPlana)
                salida.WriteLine("Cadena Transformada [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesSalida))
                salida.WriteLine("Cadena Esperada     [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesPlana))
            End If

            salida.WriteLine(" .. ")

            salida.Flush()

            Return salida.ToString

        End Using

    End Function

    ''' <summary>
    ''' Parses text such as "069, 083" into bytes. An empty string is rejected up front, and every
    ''' comma-separated piece must be an integer from 0 to 255.
    ''' </summary>
    Public Shared Function CadenaConNumerosIntegerToMatrizBytes(ByVal cadenaConNumerosInteger As String) As Byte()

        If (cadenaConNumerosInteger.Length = 0) Then
            Throw New ArgumentException("cadena vacia o nula")
        Else
            ' Los numeros separados por comas en la cadena
            ' se trasforman en una matriz de bytes 
            Dim valorBinario As Integer
            Dim delimitador() As Char = New Char() {","c}
            ' A comma at the end, or two commas in a row, produces an empty piece that
            ' Convert.ToInt32 rejects with FormatException.
            Dim matrizNumerosComoCadena() As String = cadenaConNumerosInteger.Split(delimitador)
            Dim matrizBytes(matrizNumerosComoCadena.Length - 1) As Byte

            For i As Integer = matrizNumerosComoCadena.GetLowerBound(0) To matrizNumerosComoCadena.GetUpperBound(0)
                ' Convert.ToInt32 with a format provider allows leading and trailing white space.
                ' This is why the space after each comma written by
                ' MatrizBytesToCadenaConNumerosInteger parses back without trimming.
                valorBinario = Convert.ToInt32(matrizNumerosComoCadena(i), Globalization.CultureInfo.CurrentCulture)
                ' Values outside 0 to 255 cause Convert.ToByte to raise OverflowException, so for
                ' example "256" fails here rather than wrapping around.
                matrizBytes(i) = Convert.ToByte(valorBinario)
            Next

            Return matrizBytes

        End If

    End Function
    ''' <summary>
    ''' Writes each byte as three zero-padded decimal digits separated by ", ". For example, {7, 65}
    ''' becomes "007, 065". An empty array gives an empty string.
    ''' </summary>
    Public Shared Function MatrizBytesToCadenaConNumerosInteger(ByVal matrizBytes() As Byte) As String

        Dim unNumero As Integer
        ' The capacity is only an initial size hint. The builder grows as needed, because each
        ' byte actually takes three to five characters.
        Dim builder As New System.Text.StringBuilder(matrizBytes.Length * 2)

        ' Cada posicion en la matriz de bytes
        ' debe ser trasformada en su equivalente textual
        ' mediante un numero entero rellenando con 0
        ' y separado cada numero mediante COMAS
        For indice As Integer = matrizBytes.GetLowerBound(0) To matrizBytes.GetUpperBound(0)
            unNumero = matrizBytes(indice)

            ' The separator is written before every number except the first, so the text has no
            ' leading or trailing comma.
            If indice = 0 Then
                ' sin la coma de separacion
                builder.AppendFormat("{0,3:000}", unNumero)
            Else
                builder.AppendFormat(", {0,3:000}", unNumero)
            End If

        Next indice

        Return builder.ToString()

    End Function
    ''' <summary>
    ''' Self-test for the decimal-text conversions, reached only through Test. It checks the writer
    ''' against an expected string, then feeds that same string to the reader and compares the
    ''' result with the original bytes.
    ''' </summary>
    Private Shared Function TestCadenaIntegerToBytes() As String

        Using salida As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)

            Dim nombreTest As String = ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name

            salida.WriteLine("Test: " & nombreTest)
            salida.WriteLine("FECHA (UTC)  : " & DateTime.Now.ToUniversalTime.ToString(Globalization.CultureInfo.CurrentCulture))
            salida.WriteLine("FECHA (Local): " & DateTime.Now.ToLongDateString() & " a las " & DateTime.Now.ToLongTimeString & " horas")
            salida.WriteLine()

            Dim matrizBytesPlana() As Byte
            Dim cadenaSalida As String
            Dim cadenaConNumerosIntegerEsperada As String
            Dim matrizBytesSalida() As Byte


            matrizBytesPlana = New Byte() {69, 83, 84, 79, 69, 83, 85, 78, 65, 67, 65, 68, 69, 78, 65, 81, 85, 69, 84, 73, 69, 78, 69, 51, 50, 67, 65, 82, 65, 67, 84, 69}
            ' The expected text follows the writer's exact layout: three digits per number and ",
            ' " between numbers. Any change to the format string in
            ' MatrizBytesToCadenaConNumerosInteger must be matched here.
            cadenaConNumerosIntegerEsperada = "069, 083, 084, 079, 069, 083, 085, 078, 065, 067, 065, 068, 069, 078, 065, 081, 085, 069, 084, 073, 069, 078, 069, 051, 050, 067, 065, 082, 065, 067, 084, 069"

            salida.Write("Convertir MatrizBytesToCadenaConNumerosInteger ")

            cadenaSalida = MatrizBytesToCadenaConNumerosInteger(matrizBytesPlana)
            If String.Equals(cadenaSalida, cadenaConNumerosIntegerEsperada) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Transformada [{0}]", cadenaSalida)
                salida.WriteLine("Cadena Esperada     [{0}]", cadenaConNumerosIntegerEsperada)
            End If

            salida.Write("Convertir CadenaConNumerosHexadecimalesToBytes ")

            ' Reusing the expected writer output as the reader's input confirms that the two
            ' formats round-trip, including the spaces after the commas.
            matrizBytesSalida = CadenaConNumerosIntegerToMatrizBytes(cadenaConNumerosIntegerEsperada)
            If MatrizBytesEquals(matrizBytesSalida, matrizBytesPlana) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Transformada [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesSalida))
                salida.WriteLine("Cadena Esperada     [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesPlana))
            End If

            salida.WriteLine(" .. ")

            salida.Flush()

            Return salida.ToString

        End Using


    End Function

    ''' <summary>
    ''' Turns text made of two-character hex numbers into bytes, one byte per pair. White space
    ''' anywhere in the text is ignored, so "4A 0F" and "4A0F" give the same two-byte result.
    ''' </summary>
    Public Shared Function CadenaConNumerosHexadecimalesToMatrizBytes(ByVal cadenaConNumerosHexadecimales As String) As Byte()

        ' Null, empty and all-white-space input are rejected at this point. Without this check,
        ' the steps below would produce an empty array or fail later.
        If String.IsNullOrWhiteSpace(cadenaConNumerosHexadecimales) Then
            Throw New ArgumentException("Cadena vacia o nula")
        Else
            ' Los numeros separados por comas en la cadena
            ' se trasforman en una matriz de bytes
            Dim valorBinario As Integer
            Dim indiceInicioSubCadena As Integer
            Dim longitudSubCadena As Integer
            Dim matrizBytes() As Byte
            Dim cadenaNumerosHexadecimalesTratada As String

            ' Pasos
            ' 1. Quitar los caracteres espacios que aparecen en la cadena
            '    mediante un constructor de cadenas
            ' 2. Comprobar que la longitud de la cadena siguiente al tratamiento
            '    anterior sea par, ya que deben ser pares de numeros hexadecimales
            ' 3. Obtener una matrix de strings que contiene cada numero hexadecimal
            '    que hay en la cadena original
            ' 4. Combertir los numeros hexadecimales a un entero

            ' 1. Quitar los caracteres espacios que aparecen en la cadena
            '    mediante un constructor de cadenas
            Dim constructorCadena As New System.Text.StringBuilder(cadenaConNumerosHexadecimales.Length)
            ' White space is removed before any pairing is done, so spaces inside a pair, such as
            ' "4 A", are also accepted.
            For Each caracter As Char In cadenaConNumerosHexadecimales
                If Char.IsWhiteSpace(caracter) = False Then
                    constructorCadena.Append(caracter)
                End If
            Next

            cadenaNumerosHexadecimalesTratada = constructorCadena.ToString()

            ' 2. Comprobar que la longitud de la cadena siguiente al tratamiento
            '    anterior sea par, ya que deben ser pares de numeros hexadecimales
            If (cadenaNumerosHexadecimalesTratada.Length Mod 2 <> 0) Then
                ' An odd count of non-space characters cannot be split into pairs, so it is
                ' rejected before any array is allocated.
                Throw New ArgumentException("Los numeros hexadecimales DEBEN estar por parejas de carateres y esta cadena no cumple este requisito")
            End If

            ' 3. Obtener una matrix de strings que contiene cada numero hexadecimal
            '    que hay en la cadena original

            ' 4. Combertir los numeros hexadecimales a un entero
            indiceInicioSubCadena = 0
            longitudSubCadena = 2 ' dos caracteres identifican a cada numero hexadecimal
            ' In VB the / operator returns a Double. Because the length was checked to be even,
            ' the division is exact, and Convert.ToInt32 gives the pair count without any rounding
            ' effect.
            ReDim matrizBytes(Convert.ToInt32(cadenaNumerosHexadecimalesTratada.Length / 2) - 1)
            For indice As Integer = matrizBytes.GetLowerBound(0) To matrizBytes.GetUpperBound(0)
                ' Each two-character slice goes to the shared HexadecimalToDecimal helper. Its
                ' result is parsed as an Int32 and then narrowed to a Byte.
                valorBinario = Convert.ToInt32(Util.Numeros.ConversionesEntreBasesNumericas.HexadecimalToDecimal(cadenaNumerosHexadecimalesTratada.Substring(indiceInicioSubCadena, longitudSubCadena)), Globalization.CultureInfo.CurrentCulture)
                matrizBytes(indice) = Convert.ToByte(valorBinario)
                indiceInicioSubCadena += longitudSubCadena

                ' The loop bounds already stop after the last pair, so this check only ends the
                ' loop at the same point.
                If indiceInicioSubCadena >= constructorCadena.Length Then
                    Exit For
                End If
            Next

            ' Resultado
            Return matrizBytes

        End If

    End Function
    ''' <summary>
    ''' Convenience overload that writes the hex digits with no separators, in the same form the hex
    ''' reader accepts.
    ''' </summary>
    Public Shared Function MatrizBytesToCadenaConNumerosHexadecimales(ByVal matrizBytes() As Byte) As String

        Return MatrizBytesToCadenaConNumerosHexadecimales(matrizBytes, False)

    End Function
    ''' <summary>
    ''' Writes each byte as two hex characters. When incluirUnEspacioEntreNumeros is True, a space
    ''' follows every number, including the last one, so the text ends with a space.
    ''' </summary>
    Public Shared Function MatrizBytesToCadenaConNumerosHexadecimales(ByVal matrizBytes() As Byte, ByVal incluirUnEspacioEntreNumeros As Boolean) As String

        Dim unNumero As Integer
        Dim unNumeroConvertido As String

        Dim builder As New System.Text.StringBuilder(matrizBytes.Length * 2)

        ' Cada posicion en la matriz de bytes
        ' debe ser trasformada en su equivalente textual
        ' mediante un numero hexadecimal
        For indice As Integer = matrizBytes.GetLowerBound(0) To matrizBytes.GetUpperBound(0)
            unNumero = matrizBytes(indice)
            ' The byte is passed to DecimalToHexadecimal as decimal text, and that helper's result
            ' is used as the hex digits.
            unNumeroConvertido = Util.Numeros.ConversionesEntreBasesNumericas.DecimalToHexadecimal(unNumero.ToString(Globalization.CultureInfo.CurrentCulture))

            ' Padding
            While unNumeroConvertido.Length < 2
                ' Left-padding with "0" keeps every byte at two characters. Without it, small
                ' values would take one character and the pairing done by
                ' CadenaConNumerosHexadecimalesToMatrizBytes would break.
                unNumeroConvertido = "0" & unNumeroConvertido
            End While

            builder.Append(unNumeroConvertido)

            ' The separator space does not affect round-tripping, because the hex reader discards
            ' all white space before pairing.
            If incluirUnEspacioEntreNumeros Then
                ' Separacion entre los numeros
                builder.Append(" "c)
            End If
        Next indice

        Return builder.ToString()

    End Function
    ''' <summary>
    ''' Self-test for the hex conversions, reached only through Test. It uses the same byte data as
    ''' the other two tests and checks both directions against one expected hex string.
    ''' </summary>
    Private Shared Function TestCadenaHexadecimalToBytes() As String

        Using salida As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)

            Dim nombreTest As String = ">" & System.Reflection.MethodBase.GetCurrentMethod.Module.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name _
               & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name

            salida.WriteLine("Test: " & nombreTest)
            salida.WriteLine("FECHA (UTC)  : " & DateTime.Now.ToUniversalTime.ToString(Globalization.CultureInfo.CurrentCulture))
            salida.WriteLine("FECHA (Local): " & DateTime.Now.ToLongDateString() & " a las " & DateTime.Now.ToLongTimeString & " horas")
            salida.WriteLine()

            Dim cadenaNumerosHexadecimalesEsperada As String
            Dim matrizBytesPlana() As Byte
            Dim cadenaNumerosHexadecimalesSalida As String
            Dim matrizBytesSalida() As Byte

            ' The expected string has no spaces, which matches the call below that passes False
            ' for the separator.
            cadenaNumerosHexadecimalesEsperada = "4553544F4553554E41434144454E415155455449454E45333243415241435445"
            matrizBytesPlana = New Byte() {69, 83, 84, 79, 69, 83, 85, 78, 65, 67, 65, 68, 69, 78, 65, 81, 85, 69, 84, 73, 69, 78, 69, 51, 50, 67, 65, 82, 65, 67, 84, 69}

            salida.Write("Convertir MatrizBytesToCadenaConNumerosHexadecimales ")

            cadenaNumerosHexadecimalesSalida = MatrizBytesToCadenaConNumerosHexadecimales(matrizBytesPlana, False)
            If String.Equals(cadenaNumerosHexadecimalesSalida, cadenaNumerosHexadecimalesEsperada) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Transformada [{0}]", cadenaNumerosHexadecimalesSalida)
                salida.WriteLine("Cadena Esperada     [{0}]", cadenaNumerosHexadecimalesEsperada)
            End If

            salida.Write("Convertir CadenaConNumerosHexadecimalesToMatrizBytes")

            ' The expected hex string is fed back into the reader, so a successful run shows that
            ' the writer's output can be read back exactly.
            matrizBytesSalida = CadenaConNumerosHexadecimalesToMatrizBytes(cadenaConNumerosHexadecimales:=cadenaNumerosHexadecimalesEsperada)
            If MatrizBytesEquals(matrizBytesSalida, matrizBytesPlana) Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .. PROBLEMAS !!!!!!")
                salida.WriteLine("Cadena Transformada [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesSalida))
                salida.WriteLine("Cadena Esperada     [{0}]", MatrizBytesToCadenaConNumerosInteger(matrizBytesPlana))
            End If

            salida.WriteLine(" .. ")

            salida.Flush()

            Return salida.ToString

        End Using

    End Function
    ''' <summary>
    ''' Ejecuta un tests interno de sus métodos
    ''' </summary>
    ''' <returns>Resumen de la ejecución de las comprobaciones realizadas
    ''' por el test
    ''' </returns>
    Public Shared Function Test() As String

        ' The three round-trip reports are written first, followed by the single-value checks.
        ' Every result line goes into this writer, and the collected text is returned.
        Using salida As New System.IO.StringWriter(Globalization.CultureInfo.CurrentCulture)

            salida.WriteLine("Prueba funciones de conversion")
            ' Calling a parameterless function without parentheses in VB runs it, so each private
            ' test runs here and its report is appended.
            salida.Write(TestCadenaIntegerToBytes)
            salida.Write(TestCadenaHexadecimalToBytes)
            salida.Write(TestCadenaCarateresToBytes)

            ' These variables are shared across the checks below, and each check reassigns them
            ' before use, so no check depends on the one before it.
            Dim unEntero As Integer = 0
            Dim unCaracter As Char = " "c
            Dim unByte As Byte = &H41

            salida.WriteLine()
            salida.Write(" Probando IntegerToChar ")
            ' Every single-value check uses the pair &H41 and "A"c, so each conversion can be
            ' compared against the same fixed expectation in both directions.
            unEntero = &H41
            unCaracter = " "c
            unCaracter = IntegerToChar(unEntero)
            If unCaracter = "A"c Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor numerico   = {0}", unEntero)
                salida.WriteLine("Valor Convertido = {0}", unCaracter)
                salida.WriteLine("Valor Esperado   = {0}", "A"c)
            End If

            salida.Write(" Probando CharToInteger ")
            unCaracter = "A"c
            unEntero = CharToInteger(unCaracter)
            If unEntero = &H41 Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor Caracter   = {0}", unCaracter)
                salida.WriteLine("Valor Convertido = {0}", unEntero)
                salida.WriteLine("Valor Esperado   = {0}", &H41)
            End If

            salida.Write(" Probando ByteToInteger ")
            unByte = &H41
            unEntero = ByteToInteger(unByte)
            If unEntero = &H41 Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor Byte       = {0}", unByte)
                salida.WriteLine("Valor Convertido = {0}", unEntero)
                salida.WriteLine("Valor Esperado   = {0}", &H41)
            End If

            salida.Write(" Probando IntegerToByte ")
            unEntero = &H41
            unByte = IntegerToByte(unEntero)
            If unByte = &H41 Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor Byte       = {0}", unByte)
                salida.WriteLine("Valor Convertido = {0}", unEntero)
                salida.WriteLine("Valor Esperado   = {0}", &H41)
            End If


            salida.Write(" Probando ByteToChar ")
            ' unEntero is reset here but is not used by the byte-to-char check below.
            unEntero = &H0
            unByte = &H41
            unCaracter = ByteToChar(unByte)
            If unCaracter = "A"c Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor Byte       = {0}", unByte)
                salida.WriteLine("Valor Convertido = {0}", unCaracter)
                salida.WriteLine("Valor Esperado   = {0}", &H41)
            End If

            salida.Write(" Probando CharToByte ")
            unEntero = &H0
            unCaracter = "A"c
            unByte = CharToByte(unCaracter)
            If unByte = &H41 Then
                salida.WriteLine(" .. OK")
            Else
                salida.WriteLine(" .... >>> PROBLEMAS")
                salida.WriteLine("Valor Caracter   = {0}", unCaracter)
                salida.WriteLine("Valor Convertido = {0}", unByte)
                salida.WriteLine("Valor Esperado   = {0}", &H41)
            End If


            ' Flushing before ToString ensures all written lines appear in the returned report.
            salida.Flush()

            Return salida.ToString

        End Using

    End Function
End Class
End Namespace
