Imports System.IO
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Reflection
Imports CifraSimetricaBiblioteca.Util.[Byte]
Imports CifraSimetricaBiblioteca.Util.Numeros

Namespace Criptografia.CifraSimetrica
    ''' <summary>
    ''' Permite codificar (cifrar) textos y ficheros con el método que se desee
    ''' Se puede utilizar con una CadenaHexadecimal o con Bytes, y con cualquier Codificación 
    ''' </summary>
    Friend Class CifradorSimetricoHaceTrabajo
        Inherits CriptoServiceProveedorSimetricos

        '----------------------------------------------------------------------------
        '-- Eventos
        '----------------------------------------------------------------------------
        ''' <summary>
        ''' Evento que muestra el porcentaje realizado
        ''' </summary>
        Public Event PorcentajeRealizado(ByVal sender As Object, ByVal e As PorcentajeRealizadoEventArgs)
        '----------------------------------------------------------------------------
        '-- Constructores
        '----------------------------------------------------------------------------
        Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal Key As Byte(), ByVal IV As Byte())
            MyBase.New(algoritmoDeCifrado, Key, IV)
        End Sub
        Public Sub New(ByVal algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, ByVal KeyCadenaHexadecimal As String, ByVal IVCadenaHexadecimal As String)
            MyBase.New(algoritmoDeCifrado, KeyCadenaHexadecimal, IVCadenaHexadecimal)
        End Sub

        '----------------------------------------------------------------------------
        '-- Codificar
        '----------------------------------------------------------------------------
        ''' <summary>
        ''' Codifica (cifra) una Cadena
        ''' </summary>
        ''' <param name="sourceString">Cadena (En Claro o Cifrado(B64))</param>
        ''' <param name="Key">Clave</param>
        ''' <param name="IV">Clave IV</param>
        ''' <param name="algoritmoCifrado">Véase el método.:</param>
        ''' <param name="ActionCifrado">Véase el método.:</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' Si se aporta una "CadenaORiginal" en Claro entonces se cifra(codifica) ==> "StringClaro" es devuelto cifrado(Encode)
        ''' Por contra si se aporta una "CadenaOriginal" cifrada(B64) entonces se descifra(decodifica) ==> "StringCifrado" devolviendo en claro(decode)
        ''' La Codificación de las cadena será en Unicode ==> UFT8
        ''' </remarks>
        Friend Overloads Shared Function Codificar(ByVal sourceString As String, ByVal Key As Byte(), ByVal IV As Byte(), ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE, ByVal ActionCifrado As CryptoActionE) As String
            Return CodificarUnaCadena(sourceString, Key, IV, algoritmoCifrado, ActionCifrado)
        End Function

        ''' <summary>
        ''' Codifica (cifra) una Cadena. Equivalente a "Shared Function Codificar"
        ''' </summary>
        ''' <param name="sourceString">Cadena (En Claro o Cifrado(B64))</param>
        ''' <param name="ActionCifrado">Véase el método.:</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Friend Overloads Function Codificar(ByVal sourceString As String, ByVal ActionCifrado As CryptoActionE) As String
            Return CodificarUnaCadena(sourceString, KeyMatriz, IVMatriz, MyBase.AlgoritmoDeCifrado, ActionCifrado)
        End Function

        '----------------------------------------------------------------------------
        '-- Codificar
        '----------------------------------------------------------------------------
        Friend Overloads Sub Codificar(ByVal sourceFile As FileInfo, ByVal targetFile As FileInfo, ByVal Key As Byte(), ByVal IV As Byte(), ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE, ByVal ActionCifrado As CryptoActionE)
            CodificarUnFichero(sourceFile, targetFile, Key, IV, algoritmoCifrado, ActionCifrado)
        End Sub

        Friend Overloads Sub Codificar(ByVal sourceFile As FileInfo, ByVal targetFile As FileInfo, ByVal ActionCifrado As CryptoActionE)
            CodificarUnFichero(sourceFile, targetFile, KeyMatriz, IVMatriz, MyBase.AlgoritmoDeCifrado, ActionCifrado)
        End Sub

        'Bueno, aqui es donde esta la chicha (nuevo)
        '----------------------------------------------------------------------------
        '-- (PRIVATE) CodificarUnaCadena
        '----------------------------------------------------------------------------
        ''' <summary>
        ''' Rutina que realizar la Codificación (Cifrado o Descifrado)
        ''' </summary>
        ''' <param name="CadenaOriginal">Cadena (En Claro o Cifrado(B64))</param>
        ''' <param name="key">Clave</param>
        ''' <param name="IV">Vector del clave IV</param>
        ''' <param name="algoritmoCifrado">Algoritmo que se desea utilizar</param>
        ''' <param name="ActionCifrado">Codificación (CryptoActionE.Descifra, CryptoActionE.Decifra)</param>
        ''' <remarks></remarks>
        Private Overloads Shared Function CodificarUnaCadena(ByVal CadenaOriginal As String, ByVal key As Byte(), ByVal IV As Byte(), ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE, ByVal ActionCifrado As CryptoActionE) As String
            '-- Comprobar
            If String.IsNullOrEmpty(CadenaOriginal) = True Then Throw New ArgumentException("No hay cadena inicial", NameOf(CadenaOriginal))
            If key Is Nothing OrElse key.Length = 0 Then Throw New ArgumentException("key es nothing o empty.", "key")
            If IV Is Nothing OrElse IV.Length = 0 Then Throw New ArgumentException("IV es nothing o empty.", "IV")
            '-- Resultado
            'Quiero que estas variables se destruyas lo antes posible (al salir de esta rutina)
            'para liberar la memoria ocupada por la "CadenaOriginal".
            'De aquí el uso de Using y "end using" que disponen al final de esta "zona" de uso
            ' de la Interface IDisposable
            Dim resultado As String = String.Empty

            Try
                Dim matrizBytesCadenaOriginal() As Byte
                'Siempre se va a intentar utilizar la mayor velocidad posible intentando utilizar el menor espacio.
                'de memoria.
                Using msParaTransformar As New MemoryStream(CadenaOriginal.Length * 2)
                    'El objeto que hace toda la mágia de realizar el algoritmo de cifrado - descifrado
                    Dim objTransform As ICryptoTransform = Nothing
                    Dim objProviderCripto As New CriptoServiceProveedorSimetricos(algoritmoCifrado, key, IV)

                    Select Case ActionCifrado

                        Case CryptoActionE.Cifra
                            'Paso 1 del cifrado convertir a bytes la cadena
                            matrizBytesCadenaOriginal = System.Text.Encoding.UTF8.GetBytes(CadenaOriginal)

                            'Paso 2
                            'Asignamos el crypto utilizado y 'le pasamos las Clave para que 
                            'trabaje él
                            objTransform = objProviderCripto.CreateEncryptor()

                        Case CryptoActionE.Descifra
                            'Paso 1 del descifrado convertir una cadena (que en su momento)
                            'se convirtio en Base64 a bytes
                            matrizBytesCadenaOriginal = System.Convert.FromBase64String(CadenaOriginal)

                            'Paso 2
                            'Asignamos el crypto utilizado y 'le pasamos las Clave para que 
                            'trabaje él
                            objTransform = objProviderCripto.CreateDecryptor()

                        Case Else
                            Throw New System.ComponentModel.InvalidEnumArgumentException("¡¡¡ OJITO !!!Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", ActionCifrado, ActionCifrado.GetType)
                    End Select
                    ' The transform holds its own copy of the key, so the provider can go now.
                    objProviderCripto.Dispose()
                    'Aqui es donde realmente se realmente toda la lógica para el cifrado
                    'y el descifrado.
                    '----------------------------------------------------------------------------
                    'Aquí ya se posiciona para escribir. El CryptoStream crea el vector del clave IV (de forma automática)
                    Using objCryptoStream = New CryptoStream(msParaTransformar, objTransform, CryptoStreamMode.Write)

                        'Aquí se escribe el objeto para el proceso de codificación (cifrado)
                        objCryptoStream.Write(matrizBytesCadenaOriginal, 0, matrizBytesCadenaOriginal.Length)
                        objCryptoStream.Close()

                        'Por último hay que gestionar el flujo y montar el "resultado" para ser devuelto
                        '----------------------------------------------------------------------------
                        Select Case ActionCifrado
                            Case CryptoActionE.Cifra
                                'Leemos el flujo de salida_memoria
                                'En este caso como salida quiero una cadena en B64
                                'Base64 ==> Es un método rápido para convertir una cadena utf en un array de Bytes
                                resultado = Convert.ToBase64String(msParaTransformar.ToArray())

                            Case CryptoActionE.Descifra
                                'Leemos el flujo de salida_memoria
                                'En este caso como salida quiero una cadena en Claro
                                resultado = System.Text.Encoding.UTF8.GetString(msParaTransformar.ToArray())

                            Case Else
                                'Nada, no pasa nada. El error se ha producido a la hora de codificarUnaCadena
                                'esta zona ya no es pilla
                        End Select
                    End Using
                    msParaTransformar.Close()
                End Using

            Catch ex As Exception
                'Monto una Excepción detallada para que tenga utilidad real
                '----------------------------------------------------------------------------
                Using sw As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                    sw.WriteLine("----")
                    sw.WriteLine("Error en el proceso [CodificarUnaCadena]")
                    sw.WriteLine("Proceso de [{0}] de un [Texto].", ActionCifrado.ToString)
                    sw.WriteLine("Error detectado.: {0}", ex.Message)
                    sw.WriteLine("----")
                    sw.WriteLine("El problema suele ser:")
                    sw.WriteLine("Que la clave de cifrado no es la misma que la de descifrado")
                    sw.WriteLine("O bien")
                    sw.WriteLine("Que se ha modificado el texto cifrado y (evidentemente) no se puede descifrar con la misma clave")
                    sw.WriteLine("----")
                    sw.WriteLine("Datos de este proceso")
                    sw.WriteLine(" - key (longitud) ......: {0}", If(key Is Nothing, 0, key.Length))
                    sw.WriteLine(" - IV  (longitud) ......: {0}", If(IV Is Nothing, 0, IV.Length))
                    sw.WriteLine(" - CadenaOriginal (long): {0}", If(CadenaOriginal Is Nothing, 0, CadenaOriginal.Length))
                    sw.WriteLine(" - Action  .............: {0}", ActionCifrado.ToString)
                    sw.WriteLine(" - Algoritmo de Cifrado.: {0}", algoritmoCifrado.ToString)
                    sw.WriteLine("/ Eof")
                    sw.Flush()

                    'Guardamos el error producido y lanzamos otra vez la Excepcion
                    'para que quien lo ha Usado, se entere de la Que Se ha Montado!!!!
                    My.Application.Log.WriteEntry(sw.ToString(), System.Diagnostics.TraceEventType.Error)

                    Throw New CifraSimetricaException(sw.ToString, ex)
                End Using
            End Try
            'Que ya esta
            '----------------------------------------------------------------------------
            Return resultado
        End Function

        '----------------------------------------------------------------------------
        '-- (PRIVATE) CodificarUnFichero
        '----------------------------------------------------------------------------
        ''' <summary>
        ''' Rutina que realizar la Codificación (Cifrado o Descifrado) de ficheros
        ''' </summary>
        ''' <param name="sourceFile">Origen del Fichero</param>
        ''' <param name="targetFile">Destino del fichero</param>
        ''' <param name="Key">Clave</param>
        ''' <param name="IV">Vector de la Clave</param>
        ''' <param name="algoritmoCifrado">Algoritmo de Cifrado</param>
        ''' <param name="ActionCifrado">Codificar (Cifrar) o descodificar (descifrar)</param>
        ''' <remarks></remarks>
        Private Sub CodificarUnFichero(ByVal sourceFile As FileInfo, ByVal targetFile As FileInfo, ByVal Key As Byte(), ByVal IV As Byte(), ByVal algoritmoCifrado As AlgoritmosCifradoSimetricoE, ByVal ActionCifrado As CryptoActionE)
            'Aqui es donde esta la chicha (nada más, ni nada menos y ojito que camina sola!!!)
            Try
                Using fileInput As New FileStream(sourceFile.FullName, FileMode.Open, FileAccess.Read)
                    Using fileOutput As New FileStream(targetFile.FullName, FileMode.Create, FileAccess.Write)
                        'Continua ==> http://msdn.microsoft.com/library/default.asp?url=/library/en-us/dnfiosvy/html/cryptostream.asp

                        fileOutput.SetLength(0)
                        Dim bytebuffer(4096) As Byte
                        Dim bytesFichero As Long = fileInput.Length
                        Dim bytesRealizados As Long = 0
                        Dim chunkBytes As Integer

                        'Hay un proveedor "ProviderCripto" cuyos atributos son complejos 
                        'y que no se pueden cambiar.(ABc)
                        'Que pasa si queremos jugar con ellos ==> que los cambiamos ==> y Lo flipamos

                        ' Problema Asignar un valor a <NombrePropiedad>. Así que mi solución
                        'como la propiedad no es de "Solo de Lectura" pues creo un nuevo Proveedor
                        'y lo utilizo con los nuevos atributos y listo
                        Dim transformacion As ICryptoTransform = Nothing
                        Dim objProviderCripto As New CriptoServiceProveedorSimetricos(algoritmoCifrado, Key, IV)

                        Select Case ActionCifrado
                            Case CryptoActionE.Cifra
                                transformacion = objProviderCripto.CreateEncryptor()
                            Case CryptoActionE.Descifra
                                transformacion = objProviderCripto.CreateDecryptor()
                            Case Else
                                Throw New System.ComponentModel.InvalidEnumArgumentException("¡¡¡ OJITO !!!Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", ActionCifrado, ActionCifrado.GetType)
                        End Select
                        objProviderCripto.Dispose()

                        Using cryptoStream = New CryptoStream(fileOutput, transformacion, CryptoStreamMode.Write)
                            While bytesRealizados < bytesFichero
                                chunkBytes = fileInput.Read(bytebuffer, 0, 4096)
                                cryptoStream.Write(bytebuffer, 0, chunkBytes)
                                'bytesRealizados es como estoy
                                bytesRealizados += chunkBytes
                                'Para Contardor en consola
                                Console.WriteLine("Processed {0} bytes, {1} bytes total", chunkBytes, bytesRealizados)

                                'Para utilización gráfica
                                RaiseEvent PorcentajeRealizado(Me, New PorcentajeRealizadoEventArgs(bytesRealizados, bytesFichero))
                            End While
                        End Using
                    End Using
                End Using

            Catch ex As Exception
                'Objeto que contendrá los datos del error para añadirlo al Log
                Using sw As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                    sw.WriteLine("----")
                    sw.WriteLine("Error en el proceso [CodificarUnFichero]")
                    sw.WriteLine("Proceso de [{0}] de un [Fichero].", ActionCifrado.ToString)
                    sw.WriteLine("Error detectado.: {0}", ex.Message)
                    sw.WriteLine("----")
                    sw.WriteLine("El problema suele ser:")
                    sw.WriteLine("Que la clave de cifrado no es la misma que la de descifrado")
                    sw.WriteLine("O bien")
                    sw.WriteLine("Que se ha modificado el fichero cifrado y (evidentemente) no se puede descifrar con la misma clave")
                    sw.WriteLine("----")
                    sw.WriteLine("Datos de este proceso")
                    sw.WriteLine(" - key (longitud) ......: {0}", If(Key Is Nothing, 0, Key.Length))
                    sw.WriteLine(" - IV  (longitud) ......: {0}", If(IV Is Nothing, 0, IV.Length))
                    sw.WriteLine(" - sourceFile ..........: {0}", sourceFile.FullName)
                    sw.WriteLine(" - targetFile ..........: {0}", targetFile.FullName)
                    sw.WriteLine(" - Action  .............: {0}", ActionCifrado.ToString)
                    sw.WriteLine(" - Algoritmo de Cifrado.: {0}", algoritmoCifrado.ToString)
                    sw.WriteLine("/ Eof")
                    sw.Flush()

                    'Guardamos el error producido y lanzamos otra vez la Excepcion
                    'para que quien lo ha Usado, se entere de la Que Se ha Montado!!!!
                    My.Application.Log.WriteEntry(sw.ToString(), System.Diagnostics.TraceEventType.Error)

                    Throw New CifraSimetricaException(sw.ToString, ex)
                End Using
            End Try
        End Sub

        '-- Chicha:
        '-- ************************************************************************************************************************************************************************
        '-- ************************************************************************************************************************************************************************
        '-- **
        '-- ** ejemplo cifrado de ficheros
        '-- **
        '-- ************************************************************************************************************************************************************************
        '-- ************************************************************************************************************************************************************************
        Private Overloads Function TestFicheros() As String
            Using sw As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                'Que estoy haciendo esta test
                Dim nombreMetodo As String = (">" & _
                                        MethodBase.GetCurrentMethod().Module.Name & ">" & _
                                        MethodBase.GetCurrentMethod().DeclaringType.Name & ">" & _
                                        MethodBase.GetCurrentMethod().Name)
                sw.WriteLine("Test: " & nombreMetodo)
                sw.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime().ToString(CultureInfo.CurrentCulture))
                sw.WriteLine("FECHA (Local): " & Date.Now.ToLongDateString & " a las " & Date.Now.ToLongTimeString & " horas")
                sw.WriteLine()
                sw.WriteLine("-------------------")
                sw.WriteLine("-------------------")
                sw.WriteLine("Cifrado de Ficheros ")
                sw.WriteLine("-------------------")

                'Preparación para el uso CLave y Clave_IV
                '-----------------------------------------
                Dim Clave As Byte() = {&H19, &H55, &H56, &H57, &H58, &H59, &H57, &H59}
                Dim Clave_IV As Byte() = {&H2C, &H55, &H56, &H57, &H58, &H59, &H57, &H59}

                '-- ficheros
                '-- ************************************************
                Dim cadenaAProbar As String = "1234567890"

                Dim fichero_OriginalClaro As New FileInfo("E:\_BorrarDemo\pruebaCifraSimetricosClaro.txt")
                Dim fichero_Cifrado As New FileInfo("E:\_BorrarDemo\pruebaCifraSimetricosCifrado.txt")
                Dim fichero_DesCifrado As New FileInfo("E:\_BorrarDemo\pruebaCifraSimetricosDescifrado.txt")

                'Destruir si es que existe
                Dim filestr As FileStream = Nothing

                filestr = New FileStream(fichero_OriginalClaro.FullName, FileMode.Create, FileAccess.Write)
                Using sw1 As New StreamWriter(filestr)
                    sw1.Write(cadenaAProbar)
                    sw1.Flush()
                End Using
                sw.WriteLine("Original Creado")


                Dim algoritmoCifrado As AlgoritmosCifradoSimetricoE

                'Creo ficheros Cifrados y DesCifrados con Diferentes Algoritmos de Cifrado
                '--------------------------------------------------------------------------
                algoritmoCifrado = AlgoritmosCifradoSimetricoE.DES
                'Cifrar              
                Codificar(fichero_OriginalClaro, fichero_Cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)

                Dim sizeCifrado As Long = -1
                Try
                    sizeCifrado = fichero_Cifrado.Length
                Catch ex As Exception

                End Try
                Codificar(fichero_Cifrado, fichero_DesCifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)

                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}] ", algoritmoCifrado.ToString)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.FullName)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.Length)
                sw.WriteLine("Fichero Cifrado    = : [{0}] ", sizeCifrado)
                sw.WriteLine("Fichero DesCifrado = : [{0}] ", fichero_DesCifrado.Length)
                Dim objComprobarFichero As New CifraSimetricaBiblioteca.Util.IO.FileCompare
                If objComprobarFichero.Equals(fichero_OriginalClaro, fichero_DesCifrado) = True Then
                    sw.WriteLine("Funciona con ficheros ")
                Else
                    sw.WriteLine("¡¡¡ OJITO !!! --> Problemas")
                End If

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.RC2
                'Cifrar              
                Codificar(fichero_OriginalClaro, fichero_Cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)

                sizeCifrado = -1
                Try
                    sizeCifrado = fichero_Cifrado.Length
                Catch ex As Exception

                End Try
                Codificar(fichero_Cifrado, fichero_DesCifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)

                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}] ", algoritmoCifrado.ToString)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.FullName)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.Length)
                sw.WriteLine("Fichero Cifrado    = : [{0}] ", sizeCifrado)
                sw.WriteLine("Fichero DesCifrado = : [{0}] ", fichero_DesCifrado.Length)
                If objComprobarFichero.Equals(fichero_OriginalClaro, fichero_DesCifrado) = True Then
                    sw.WriteLine("Funciona con ficheros ")
                Else
                    sw.WriteLine("¡¡¡ OJITO !!! --> Problemas")
                End If


                'Preparación para el uso CLave y Clave_IV
                '-----------------------------------------
                Clave = {&H19, &H55, &H56, &H57, &H58, &H59, &H57, &H59, &H2E, &H2F, &H30, &H31, &H32, &H33, &H34, &H35}
                Clave_IV = {&H2C, &H55, &H56, &H57, &H58, &H59, &H57, &H59, &H16, &H17, &H22, &H2D, &H43, &H59, &H17, &H2D}

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.TripleDES
                'Cifrar              
                Codificar(fichero_OriginalClaro, fichero_Cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)

                sizeCifrado = -1
                Try
                    sizeCifrado = fichero_Cifrado.Length
                Catch ex As Exception

                End Try
                Codificar(fichero_Cifrado, fichero_DesCifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)

                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}] ", algoritmoCifrado.ToString)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.FullName)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.Length)
                sw.WriteLine("Fichero Cifrado    = : [{0}] ", sizeCifrado)
                sw.WriteLine("Fichero DesCifrado = : [{0}] ", fichero_DesCifrado.Length)
                If objComprobarFichero.Equals(fichero_OriginalClaro, fichero_DesCifrado) = True Then
                    sw.WriteLine("Funciona con ficheros ")
                Else
                    sw.WriteLine("¡¡¡ OJITO !!! --> Problemas")
                End If


                algoritmoCifrado = AlgoritmosCifradoSimetricoE.Rijndael
                'Cifrar              
                Codificar(fichero_OriginalClaro, fichero_Cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)

                sizeCifrado = -1
                Try
                    sizeCifrado = fichero_Cifrado.Length
                Catch ex As Exception
                End Try
                Codificar(fichero_Cifrado, fichero_DesCifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)

                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}] ", algoritmoCifrado.ToString)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.FullName)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.Length)
                sw.WriteLine("Fichero Cifrado    = : [{0}] ", sizeCifrado)
                sw.WriteLine("Fichero DesCifrado = : [{0}] ", fichero_DesCifrado.Length)
                If objComprobarFichero.Equals(fichero_OriginalClaro, fichero_DesCifrado) = True Then
                    sw.WriteLine("Funciona con ficheros ")
                Else
                    sw.WriteLine("¡¡¡ OJITO !!! --> Problemas")
                End If


                algoritmoCifrado = AlgoritmosCifradoSimetricoE.Aes
                'Cifrar              
                Codificar(fichero_OriginalClaro, fichero_Cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)

                sizeCifrado = -1
                Try
                    sizeCifrado = fichero_Cifrado.Length
                Catch ex As Exception
                End Try
                Codificar(fichero_Cifrado, fichero_DesCifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)

                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}] ", algoritmoCifrado.ToString)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.FullName)
                sw.WriteLine("Fichero Claro      = : [{0}] ", fichero_OriginalClaro.Length)
                sw.WriteLine("Fichero Cifrado    = : [{0}] ", sizeCifrado)
                sw.WriteLine("Fichero DesCifrado = : [{0}] ", fichero_DesCifrado.Length)
                If objComprobarFichero.Equals(fichero_OriginalClaro, fichero_DesCifrado) = True Then
                    sw.WriteLine("Funciona con ficheros ")
                Else
                    sw.WriteLine("¡¡¡ OJITO !!! --> Problemas")
                End If

                sw.Flush()
                TestFicheros = sw.ToString
            End Using
        End Function
        '-- ************************************************************************************************************************************************************************
        '-- ************************************************************************************************************************************************************************
        '-- **
        '-- ** ejemplo cifrado de cadenas
        '-- **
        '-- ************************************************************************************************************************************************************************
        '-- ************************************************************************************************************************************************************************
        Private Function TestCadenas() As String
            'En este ejemplo se utiliza el sistema de codificado donde
            'La "CadenaOriginal" en claro la paso y DEVUELVE cifrado
            'y al revés, es decir,
            'Le paso una "CadenaOriginal" cifrado en Base64 y DEVULVE texto en claro

            Using sw As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)

                'Que estoy haciendo esta test
                Dim nombreMetodo As String = (">" & _
                                        MethodBase.GetCurrentMethod().Module.Name & ">" & _
                                        MethodBase.GetCurrentMethod().DeclaringType.Name & ">" & _
                                        MethodBase.GetCurrentMethod().Name)
                sw.WriteLine("Test: " & nombreMetodo)
                sw.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime().ToString(CultureInfo.CurrentCulture))
                sw.WriteLine("FECHA (Local): " & Date.Now.ToLongDateString & " a las " & Date.Now.ToLongTimeString & " horas")
                sw.WriteLine()

                'Preparación para el uso CLave y Clave_IV
                '-----------------------------------------
                Dim Clave As Byte() = {&H19, &H55, &H56, &H57, &H58, &H59, &H57, &H59}
                Dim Clave_IV As Byte() = {&H2C, &H55, &H56, &H57, &H58, &H59, &H57, &H59}

                Dim claro As String = "1234567890"
                Dim cifrado As String = String.Empty
                Dim descifrado As String = String.Empty


                'Ahora si que si:
                'proceso para cada codificar y descodificar
                Dim huboError As Boolean = False
                Dim algoritmoCifrado As AlgoritmosCifradoSimetricoE
                sw.WriteLine()

                sw.WriteLine("-------------------")
                sw.WriteLine("-------------------")
                sw.WriteLine("Cifrado de textos ")
                sw.WriteLine("-------------------")
                sw.WriteLine("-------------------")
                '(En el primer elemento sobra)
                algoritmoCifrado = AlgoritmosCifradoSimetricoE.DES
                'Cifrar y DesCifrar
                cifrado = CodificarUnaCadena(claro, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)
                descifrado = CodificarUnaCadena(cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)
                If String.Equals(claro, descifrado) = False Then
                    huboError = True
                End If
                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}]  [{1}] ", algoritmoCifrado.ToString, String.Equals(claro, descifrado))
                sw.WriteLine("Texto Claro        = : [{0}] ", claro.Length)
                sw.WriteLine("Texto Cifrado      = : [{0}] ", cifrado.Length)
                sw.WriteLine("Texto Descifrado   = : [{0}] ", descifrado.Length)

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.RC2
                'Cifrar y DesCifrar
                cifrado = CodificarUnaCadena(claro, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)
                descifrado = CodificarUnaCadena(cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)
                If String.Equals(claro, descifrado) = False Then
                    huboError = True
                End If
                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}]  [{1}] ", algoritmoCifrado.ToString, String.Equals(claro, descifrado))
                sw.WriteLine("Texto Claro        = : [{0}] ", claro.Length)
                sw.WriteLine("Texto Cifrado      = : [{0}] ", cifrado.Length)
                sw.WriteLine("Texto Descifrado   = : [{0}] ", descifrado.Length)

                'Preparación para el uso CLave y Clave_IV
                '-----------------------------------------
                Clave = {&H19, &H55, &H56, &H57, &H58, &H59, &H57, &H59, &H2E, &H2F, &H30, &H31, &H32, &H33, &H34, &H35}
                Clave_IV = {&H2C, &H55, &H56, &H57, &H58, &H59, &H57, &H59, &H16, &H17, &H22, &H2D, &H43, &H59, &H17, &H2D}

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.TripleDES
                'Cifrar y DesCifrar
                cifrado = CodificarUnaCadena(claro, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)
                descifrado = CodificarUnaCadena(cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)
                If String.Equals(claro, descifrado) = False Then
                    huboError = True
                End If
                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}]  [{1}] ", algoritmoCifrado.ToString, String.Equals(claro, descifrado))
                sw.WriteLine("Texto Claro        = : [{0}] ", claro.Length)
                sw.WriteLine("Texto Cifrado      = : [{0}] ", cifrado.Length)
                sw.WriteLine("Texto Descifrado   = : [{0}] ", descifrado.Length)

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.Rijndael
                'Cifrar y DesCifrar
                cifrado = CodificarUnaCadena(claro, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)
                descifrado = CodificarUnaCadena(cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)
                If String.Equals(claro, descifrado) = False Then
                    huboError = True
                End If
                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}]  [{1}] ", algoritmoCifrado.ToString, String.Equals(claro, descifrado))
                sw.WriteLine("Texto Claro        = : [{0}] ", claro.Length)
                sw.WriteLine("Texto Cifrado      = : [{0}] ", cifrado.Length)
                sw.WriteLine("Texto Descifrado   = : [{0}] ", descifrado.Length)

                algoritmoCifrado = AlgoritmosCifradoSimetricoE.Aes
                'Cifrar y DesCifrar
                cifrado = CodificarUnaCadena(claro, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Cifra)
                descifrado = CodificarUnaCadena(cifrado, Clave, Clave_IV, algoritmoCifrado, CryptoActionE.Descifra)
                If String.Equals(claro, descifrado) = False Then
                    huboError = True
                End If
                sw.WriteLine("-------------------")
                sw.WriteLine("Algoritmo Cifrado  = : [{0}]  [{1}] ", algoritmoCifrado.ToString, String.Equals(claro, descifrado))
                sw.WriteLine("Texto Claro        = : [{0}] ", claro.Length)
                sw.WriteLine("Texto Cifrado      = : [{0}] ", cifrado.Length)
                sw.WriteLine("Texto Descifrado   = : [{0}] ", descifrado.Length)


                sw.WriteLine("-------------------")
                If huboError = False Then
                    sw.WriteLine("Todo Funciona OK")
                Else
                    sw.WriteLine("Hay algun algoritmo que no funciona bien")
                End If

                sw.Flush()
                TestCadenas = sw.ToString
            End Using

        End Function
#Region " NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO NO Disposing Pattern "
        Protected Overrides Sub Dispose(ByVal bFlag As Boolean)
            If Not _DisposedValueDerivada Then
                _DisposedValueDerivada = True
                MyBase.Dispose(False)
            End If
        End Sub
        '--
        Private _DisposedValueDerivada As Boolean
#End Region
    End Class
End Namespace
