Option Explicit On
Option Strict On


Imports System.Globalization
Imports System.Text
Imports System.IO

Namespace Numeros

    ''' <summary> 
    ''' Clase para realizar conversiones entre diferentes bases numericas.
    ''' 
    ''' Las diferentes bases numericas se pasan en formato cadena.
    ''' 
    ''' Si la base es la decimal entonces {0,1,2,3,4,5,6,7,8,9}
    ''' - base 2  dataria {0,1}
    ''' - base 8  dataria {0,1,2,3,4,5,6,7}
    ''' - base 16 dataria {0,1,2,3,4,5,6,7,8,9,A,B,C,D,E,F}
    ''' </summary> 
    ''' <remarks>
    ''' </remarks>
    Public NotInheritable Class ConversionesEntreBasesNumericas

        ''' <summary>
        ''' The position of each character is its digit value, so 'A' is 10 and 'Z' is 35. The 36
        ''' characters set the upper limit of the base range checked in ControlBaseNumerica. Only
        ''' uppercase letters are recognised.
        ''' </summary>
        Private Const DIGITOS As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        ''' <summary>
        ''' All members are Shared, and the private constructor prevents instances.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, decimales a binarios
        '''</summary>
        '''<param name="numBaseDecimal">Valor en cadena numerico en Base 10 Decimal</param>
        ''' <returns>Resultado de la conversion en Base 2 Binario</returns>
        ''' <remarks></remarks>
        Public Shared Function DecimalToBinario(ByVal numBaseDecimal As String) As String
            Try
                ' Both the base and the value go through CadenaToInteger, so the decimal input
                ' must be a whole number within the Int32 range.
                Return Base10ToN("2", numBaseDecimal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, binario a decimales
        '''</summary>
        '''<param name="numBaseBinaria">Valor en cadena numerico en Base 2 Binario</param>
        ''' <returns>Resultado de la conversion en Base 10 Decimal</returns>
        ''' <remarks></remarks>
        Public Shared Function BinarioToDecimal(ByVal numBaseBinaria As String) As String
            Try
                ' The result is a decimal string in the current culture. An empty input returns
                ' "0".
                Return BaseNTo10("2", numBaseBinaria)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, decimales a octales
        '''</summary>
        '''<param name="numBaseDecimal">Valor en cadena numerico en Base 10 Decimal</param>
        ''' <returns>Resultado de la conversion en Base 8 Octal</returns>
        ''' <remarks></remarks>
        Public Shared Function DecimalToOctal(ByVal numBaseDecimal As String) As String
            Try
                Return Base10ToN("8", numBaseDecimal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, octales a decimales
        '''</summary>
        '''<param name="numBaseOctal">Valor en cadena numerico en Base 8 Octal</param>
        ''' <returns>Resultado de la conversion en Base 10 Decimal</returns>
        ''' <remarks></remarks>
        Public Shared Function OctalToDecimal(ByVal numBaseOctal As String) As String
            Try
                Return BaseNTo10("8", numBaseOctal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, decimales a hexadecimales
        '''</summary>
        '''<param name="numBaseDecimal">Valor en cadena numerico en Base 10 Decimal</param>
        ''' <returns>Resultado de la conversion en Base 16 Hexadecimal</returns>
        ''' <remarks></remarks>
        Public Shared Function DecimalToHexadecimal(ByVal numBaseDecimal As String) As String
            Try
                Return Base10ToN("16", numBaseDecimal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo que facilita la conversion de numeros, hexadecimales a decimales
        '''</summary>
        '''<param name="numBaseHexadecimal">Valor en cadena numerico en Base 16 Hexadecimal</param>
        ''' <returns>Resultado de la conversion en Base 10 Decimal</returns>
        ''' <remarks></remarks>
        Public Shared Function HexadecimalToDecimal(ByVal numBaseHexadecimal As String) As String
            Try
                Return BaseNTo10("16", numBaseHexadecimal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Returns the character code in binary, left-padded with zeros to at least 8 digits. For
        ''' example, 'A' has code 65, which gives "1000001" and then "01000001".
        ''' </summary>
        Public Shared Function CaracterToBinario(ByVal unCaracter As Char) As String
            Try
                ' PASOS
                ' 1) devuelve un valor Integer que representa el valor numerico del caracter
                Dim valorNumerico As Integer = 0

                ' A lone surrogate half cannot be converted, and ConvertToUtf32 throws
                ' ArgumentException for it.
                valorNumerico = Char.ConvertToUtf32(unCaracter, 0)

                Dim salidaCadena As String = String.Empty
                salidaCadena = Base10ToN(2, valorNumerico)

                ' Padding only adds zeros. Codes above 255 give more than 8 digits and are
                ' returned whole, so BinarioToCaracter does not accept them back.
                Do While salidaCadena.Length < 8
                    salidaCadena = "0" & salidaCadena
                Loop
                Return salidaCadena
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Inverse of CaracterToBinario for 8-digit strings. The length check counts characters
        ''' only, and characters outside DIGITOS fail later in BaseNTo10.
        ''' </summary>
        Public Shared Function BinarioToCaracter(ByVal numBaseBinaria As String) As Char

            Try
                If Not (numBaseBinaria.Length = 8) Then
                    Using sw As New StringWriter(CultureInfo.CurrentCulture)
                        sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                        sw.WriteLine("La cadena recibida no tiene el formato correcto.")
                        sw.WriteLine("Valor recibido [" & numBaseBinaria & "].")
                        sw.WriteLine("Tiene que tener exactamente 8 caracteres binarios")
                        sw.Flush()

                        My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                        ' The exception message is the same text already written to the
                        ' application log.
                        Throw New FormatException(sw.ToString())
                    End Using
                Else
                    ' The chain runs from binary string to decimal string, then to Integer, then
                    ' to a one-character string, then to Char. For example, "01000001" gives "65",
                    ' then 65, then "A".
                    Return CChar(Char.ConvertFromUtf32(CadenaToInteger(BaseNTo10("2", numBaseBinaria))))
                End If
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Parses with the current culture. Each known failure is logged and rethrown as the same
        ''' exception type carrying the log text. Any other failure is logged and the original
        ''' exception is rethrown.
        ''' </summary>
        Public Shared Function CadenaToInteger(ByVal cadenaConValorNumericoHeadecimal As String) As Integer
            Try
                Return Integer.Parse(cadenaConValorNumericoHeadecimal, CultureInfo.CurrentCulture)
            Catch ex As ArgumentNullException
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine("La cadena recibida es referencia de objeto null (Nothing en Visual Basic).")
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw New ArgumentNullException(sw.ToString())
                End Using
            Catch ex As FormatException
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine("La cadena recibida no tiene el formato correcto.")
                    sw.WriteLine("Valor recibido [" & cadenaConValorNumericoHeadecimal & "].")
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw New FormatException(sw.ToString())
                End Using
            Catch ex As OverflowException
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine("La cadena recibida contiene un numero demasiado grande.")
                    sw.WriteLine("Valor recibido [" & cadenaConValorNumericoHeadecimal & "].")
                    sw.WriteLine("Contiene un número menor que " & Int32.MinValue.ToString(CultureInfo.CurrentCulture) & " o mayor que " & Int32.MaxValue.ToString(CultureInfo.CurrentCulture))
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw New OverflowException(sw.ToString())
                End Using
            Catch ex As Exception
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw
                End Using
            End Try
        End Function

        ''' <summary>
        ''' Funcion de control, que asegura que los valores numericos
        ''' que se reciban estan dentro de los rangos permitidos
        ''' </summary>
        ''' <param name="baseNumerica">Base numerica seleccionada</param>
        ''' <remarks></remarks>
        Private Shared Sub ControlBaseNumerica(ByVal baseNumerica As Integer)
            ' The range matches the 36 characters of DIGITOS, so every digit value below the base
            ' has a character.
            If (baseNumerica < 2) OrElse (baseNumerica > 36) Then
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine("El indice del elemento está fuera de rango.")
                    sw.WriteLine("Valor recibido = " & baseNumerica.ToString(CultureInfo.CurrentCulture))
                    sw.WriteLine("Rango de valores = [ 2, 36 ]")
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw New ArgumentOutOfRangeException("baseNumerica", baseNumerica, sw.ToString())
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Metodo generico para la conversion de numeros de una base 
        ''' numerica N a una base 10
        ''' </summary>
        ''' <param name="baseNumerica">Base numerica</param>
        ''' <param name="valorNumericoEnBaseN">Valor numerico en base numerica N</param>
        ''' <returns>El mismo valor numerico pero en base 10</returns>
        ''' <remarks></remarks>
        Public Shared Function BaseNTo10(ByVal baseNumerica As String, ByVal valorNumericoEnBaseN As String) As String
            ' Both empty checks run before the base is parsed, so an empty value returns "0" even
            ' when the base is not a number.
            If (baseNumerica.Length = 0) Then
                ' Se evita el errpr de division entre 0
                Return "0"
            End If
            If (valorNumericoEnBaseN.Length = 0) Then
                Return "0"
            End If

            Try
                Return BaseNTo10(CadenaToInteger(baseNumerica), valorNumericoEnBaseN)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo generico para la conversion de numeros de una base 
        ''' numerica N a una base 10
        ''' </summary>
        ''' <param name="baseNumerica">Base numerica</param>
        ''' <param name="valorNumericoEnBaseN">Valor numerico en base numerica N</param>
        ''' <returns>El mismo valor numerico pero en base 10</returns>
        ''' <remarks></remarks>
        Public Shared Function BaseNTo10(ByVal baseNumerica As Integer, ByVal valorNumericoEnBaseN As String) As String
            Try
                If (valorNumericoEnBaseN.Length = 0) Then
                    Return "0"
                End If

                ' This check runs after the empty-value test, so an empty value with an
                ' out-of-range base returns "0" without error.
                ControlBaseNumerica(baseNumerica)

                Dim negativo As Boolean = False
                Dim numerobase10 As Decimal = 0D
                Dim digitoElevado As Decimal = 0D
                Dim valorNumericoDecimal As Integer = 0

                Dim anLongitud As Integer = valorNumericoEnBaseN.Length
                Dim nexponente As Integer = anLongitud - 1
                Dim digito As Char = valorNumericoEnBaseN.Chars(0)

                If digito = "-" Then
                    negativo = True

                    ' A lone "-" has no digits and is treated as zero.
                    If anLongitud = 1 Then
                        Return "0"
                    End If

                    ' Quita el signo menos
                    valorNumericoEnBaseN = valorNumericoEnBaseN.Substring(1, anLongitud - 1)
                    anLongitud = valorNumericoEnBaseN.Length
                    ' The exponent is recomputed after the sign is removed, so the first remaining
                    ' digit gets the highest power.
                    nexponente = anLongitud - 1
                End If

                ' This is a positional sum from the most significant digit down. For example, "1A"
                ' in base 16 is 1 × 16^1 + 10 × 16^0 = 26.
                For n As Integer = 0 To anLongitud - 1
                    digito = valorNumericoEnBaseN.Chars(n)

                    ' Es 0 hasta baseNumerica -1 para las bases 
                    ' numericas de 2 a 36
                    ' Por ejemplo el digito "4" tiene un valor decimal de 4.
                    ' Para letras mayusculas 'A' tiene un valor de 10.
                    valorNumericoDecimal = DIGITOS.IndexOf(digito)

                    ' A character outside DIGITOS, or a digit not below the base, is not a digit of
                    ' this base. This is not logged here; the catch block of this method logs it
                    ' before it propagates.
                    If (valorNumericoDecimal = -1 OrElse valorNumericoDecimal >= baseNumerica) Then
                        Using sw As New StringWriter()
                            sw.WriteLine("Problemas en la conversión numérica")
                            sw.WriteLine("Situación : {0}", ">" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                            sw.WriteLine("Cadena analizada .: [{0}] ", valorNumericoEnBaseN)
                            sw.WriteLine("Base numérica.....: [{0}]", baseNumerica)
                            sw.WriteLine("Caracter erroneo..: [{0}] ", digito)
                            sw.WriteLine("El caracter [{0}] no es un dígito de la base numérica [{1}]", digito, baseNumerica)
                            sw.Flush()
                            Throw New ArgumentOutOfRangeException("valorNumericoEnBaseN", digito, sw.ToString())
                        End Using
                    End If

                    ' Each term is computed as a Double before it becomes Decimal, so very large
                    ' terms can be rounded. Terms above the Decimal range throw OverflowException.
                    digitoElevado = CDec(valorNumericoDecimal * Math.Pow(baseNumerica, nexponente))
                    numerobase10 += digitoElevado
                    nexponente -= 1
                Next

                If (negativo) Then
                    numerobase10 = -1 * numerobase10
                End If

                ' The result is formatted with the current culture, the same culture
                ' CadenaToInteger parses with, so a result within Int32 can be read back.
                Return numerobase10.ToString(CultureInfo.CurrentCulture)
            Catch ex As Exception
                ' Every failure in this method is logged here and rethrown unchanged. An
                ' out-of-range base is therefore logged twice, once in ControlBaseNumerica and
                ' once here.
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw
                End Using
            End Try
        End Function

        ''' <summary>
        ''' Metodo generico de conversion de una base 10 a
        ''' una base numerica N
        ''' </summary>
        ''' <param name="baseNumerica">Base numerica a la que se quiere pasar el numero</param>
        ''' <param name="numBaseDecimal">Numeromero decimal a convertir</param>
        ''' <returns>Valor numerico en la base seleccionada</returns>
        ''' <remarks></remarks>
        Public Shared Function Base10ToN(ByVal baseNumerica As String, ByVal numBaseDecimal As String) As String
            If baseNumerica.Length = 0 Then
                ' Se evita el errpr de division entre 0
                Return "0"
            End If
            If numBaseDecimal.Length = 0 Then
                Return "0"
            End If

            Dim miNumeroBaseDecimal As Integer = 0
            Try
                Dim miBaseNumerica As Integer = CadenaToInteger(baseNumerica)
                ' A decimal value with a fraction or outside Int32 fails here with FormatException
                ' or OverflowException, already logged by CadenaToInteger.
                miNumeroBaseDecimal = CadenaToInteger(numBaseDecimal)
                Return Base10ToN(miBaseNumerica, miNumeroBaseDecimal)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Metodo generico de convercion de base 10 a bases numericas
        ''' </summary>
        ''' <param name="baseNumerica">Base numerica a la que se pretende convertir el numero</param>
        ''' <param name="numBaseDecimal">Entero en decimal a convertir</param>
        ''' <returns>Valor numerico en la base seleccionada</returns>
        ''' <remarks></remarks>
        Public Shared Function Base10ToN(ByVal baseNumerica As Integer, ByVal numBaseDecimal As Integer) As String
            Try
                ' Zero returns before the base is checked, so zero with an invalid base does not
                ' throw.
                If numBaseDecimal = 0 Then
                    Return "0"
                End If

                ControlBaseNumerica(baseNumerica)

                ' Usamos StringBuilder que tiene mejor
                ' rendimiento para la concatenacion de cadenas
                Dim sBuilder As New StringBuilder()
                Dim negativo As Boolean = False
                Dim numbase10 As Decimal = 0D
                Dim numerodecimal As Integer = 2
                Dim division As Decimal = 0D
                Dim modulo As Integer = 0

                ' The value is widened to Decimal so that Math.Abs of Int32.MinValue does not
                ' overflow.
                numbase10 = numBaseDecimal
                numerodecimal = baseNumerica

                If numbase10 < 0 Then
                    negativo = True
                    numbase10 = Math.Abs(numbase10)
                End If

                Dim c As Char

                ' Repeated division: each remainder is the next digit from the right and is
                ' inserted at the front. The loop stops once the quotient is below the base, and
                ' that quotient becomes the leading digit. For example, 26 in base 16 gives
                ' remainder 10 ("A") and quotient 1, so the result is "1A".
                Do
                    modulo = CInt(numbase10 Mod numerodecimal)
                    division = Math.Truncate(numbase10 / numerodecimal)

                    c = DIGITOS.Chars(modulo)
                    sBuilder.Insert(0, c)
                    numbase10 = division
                Loop While numbase10 >= numerodecimal

                ' The last quotient is always below the base, so the index is within DIGITOS. When
                ' the input itself is below the base, this quotient is 0 and adds no leading zero:
                ' 5 in base 16 returns "5".
                If division > 0 Then
                    c = DIGITOS.Chars(CInt(division))
                    sBuilder.Insert(0, c)
                End If

                If (negativo) Then
                    sBuilder.Insert(0, "-"c)
                End If

                Return sBuilder.ToString()
            Catch ex As Exception
                ' The exception is logged and rethrown unchanged, so callers see the original
                ' exception type.
                Using sw As New StringWriter(CultureInfo.CurrentCulture)
                    sw.WriteLine("ERROR EN: >" & System.Reflection.MethodBase.GetCurrentMethod().Module.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name & ">" & System.Reflection.MethodBase.GetCurrentMethod().Name)
                    sw.WriteLine("")
                    sw.WriteLine(ex.Message)
                    sw.Flush()

                    My.Application.Log.WriteEntry(sw.ToString(), TraceEventType.Error)
                    Throw
                End Using
            End Try
        End Function

    End Class

End Namespace
