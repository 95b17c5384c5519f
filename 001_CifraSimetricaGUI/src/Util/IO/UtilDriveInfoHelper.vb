Imports System.IO
Imports System.Globalization

Namespace Util.IO

    ''' <summary>
    ''' Funciones de utilidad para gestionar las DRIVES (Unidades de disco) de
    ''' este ordenador. (en la practica solo se necesitan dos
    ''' propiedades de la clase <c>System.IO.DriveInfo</c>
    ''' <br />
    ''' Una la propiedad <c>.Name</c> y otra <c>.IsReady</c>
    ''' <br />
    ''' La primera permite verificar si (existe ó no) la unidad instalada
    ''' en el ordenador,
    ''' <br />
    ''' La segunda s especialmente util cuando se esta buscando
    ''' cualquier recurso que puede estar colocado en un soporte
    ''' (como un DVD externo ó un disquette) que puede estar
    ''' en blanco. En este caso, el valor es <c>False</c> si no
    ''' se ha suministrado ningún disco o conector externo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UtilDriveInfoHelper

        ''' <summary>
        ''' Constructor por defecto
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
        End Sub

#Region " TryParse "

        ''' <summary>
        ''' Convierte una cadena que contiene la ruta (unidad) del
        ''' directotio raiz (ejemplo [C:\]) a objeto 
        ''' <c>System.IO.DriveInfo</c>, almacenando el resultado en
        ''' <paramref name="outputDriveInfo"/>. La función devuelve
        ''' <c>True</c> ó <c>False</c> dependiendo del resultado de
        ''' la conversión.
        ''' </summary>
        ''' <param name="ruta">Cadena que contiene la ruta (unidad)
        ''' del directorio</param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ruta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <returns><c>True</c> si ha convertido la cadena sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks>
        ''' La propiedad <c>.Name</c> toma valores del tipo <c>C:\</c>,
        ''' y es insensible a mayúsculas y minúsculas
        ''' <br />
        ''' <br />
        ''' Ver también
        ''' <seealso cref="System.IO.DriveInfo" />
        ''' </remarks>
        Public Shared Function TryParse(ByVal ruta As String, _
                                          ByRef outputDriveInfo As System.IO.DriveInfo) _
                                          As Boolean

            ' String.Empty is passed to the ByRef message parameter, so the message goes to a
            ' temporary and is discarded.
            Return UtilDriveInfoHelper.TryParse(ruta, outputDriveInfo, String.Empty)

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.DriveInfo></c> o cualquier otro que herede
        ''' de la clase <c>System.IO.FileSystemInfo</c>, que contiene la ruta (unidad)
        ''' del directotio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.FileSystemInfo
        ''' </c> que contiene las ruta del fichero o directorio 
        ''' </param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.FileSystemInfo,
        ByRef outputDriveInfo As System.IO.DriveInfo) As Boolean

            Return UtilDriveInfoHelper.TryParse(ficheroOCarpeta, outputDriveInfo, String.Empty)

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.DriveInfo></c> o cualquier otro que herede
        ''' de la clase <c>System.IO.FileSystemInfo</c>, que contiene la ruta (unidad)
        ''' del directotio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión y emitiendo un mensaje de error
        ''' apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.FileSystemInfo
        ''' </c> que contiene las ruta del fichero o directorio </param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje de error
        ''' emitido en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.FileSystemInfo,
                                        ByRef outputDriveInfo As System.IO.DriveInfo,
                                        ByRef outputMensajeError As String) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                TryParse = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " +
                    System.Environment.NewLine +
                    " que contiene la ruta al objeto [System.IO.DriveInfo] correspondiente" +
                    System.Environment.NewLine +
                    " Tipo: [ArgumentException] - El valor de la ruta (path) es:." +
                    System.Environment.NewLine + " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                ' Only FullName is used, and the string overload cuts it down to the drive root.
                ' Whether the file or folder itself exists is never checked.
                TryParse = UtilDriveInfoHelper.TryParse(ficheroOCarpeta.FullName, outputDriveInfo, outputMensajeError)
            End If

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.FileInfo></c>, que contiene la ruta (unidad)
        ''' del directotio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.FileInfo
        ''' </c> que contiene las ruta del fichero</param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.FileInfo,
                                        ByRef outputDriveInfo As System.IO.DriveInfo) As Boolean

            ' FileInfo and DirectoryInfo have their own overloads so that calls with those static
            ' types bind here instead of to the FileSystemInfo one. The behaviour is the same.
            TryParse = UtilDriveInfoHelper.TryParse(ficheroOCarpeta, outputDriveInfo, String.Empty)

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.FileInfo></c>, que contiene la ruta (unidad)
        ''' del directotio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión y emitiendo un mensaje de error
        ''' apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.FileInfo
        ''' </c> que contiene las ruta del fichero</param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje de error
        ''' emitido en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.FileInfo,
                                        ByRef outputDriveInfo As System.IO.DriveInfo,
                                        ByRef outputMensajeError As String) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                TryParse = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " +
                System.Environment.NewLine +
                    " que contiene la ruta al objeto [IO.FileInfo] correspondiente" +
                    System.Environment.NewLine +
                    " Tipo: [ArgumentException] - El valor de la ruta (path) es:." +
                    System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                TryParse = UtilDriveInfoHelper.TryParse(ficheroOCarpeta.FullName, outputDriveInfo, outputMensajeError)
            End If

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.DirectoryInfo</c>, que contiene la ruta (unidad)
        ''' del directorio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.DirectoryInfo
        ''' </c> que contiene las ruta del fichero</param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.DirectoryInfo,
                                        ByRef outputDriveInfo As System.IO.DriveInfo) As Boolean

            TryParse = UtilDriveInfoHelper.TryParse(ficheroOCarpeta, outputDriveInfo, String.Empty)

        End Function

        ''' <summary>
        ''' Convierte un objeto de tipo
        ''' <c>System.IO.DirectoryInfo</c>, que contiene la ruta (unidad)
        ''' del directorio raiz (ejemplo [C:\]) a objeto
        ''' almacenando el resultado en <paramref name="outputDriveInfo"/>.
        ''' La función devuelve <c>True</c> ó <c>False</c> dependiendo
        ''' del resultado de la conversión y emitiendo un mensaje de error
        ''' apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Variable <c>System.IO.FileInfo
        ''' </c> que contiene las ruta del fichero </param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ficheroOCarpeta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje de error
        ''' emitido en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ficheroOCarpeta As System.IO.DirectoryInfo,
                                        ByRef outputDriveInfo As System.IO.DriveInfo,
                                        ByRef outputMensajeError As String) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                TryParse = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " +
                    System.Environment.NewLine +
                    " que contiene la ruta al objeto [IO.FileInfo] correspondiente" +
                    System.Environment.NewLine +
                    " Tipo: [ArgumentException] - El valor de la ruta (path) es:." +
                    System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                TryParse = UtilDriveInfoHelper.TryParse(ficheroOCarpeta.FullName, outputDriveInfo, outputMensajeError)
            End If

        End Function

        ''' <summary>
        ''' Convierte de cadena de caracteres que contiene la ruta de la
        ''' unidad del disco (ejemplo [C:\]) a un objeto
        ''' <c>System.IO.DriveInfo</c>, almacenando el resultado en
        ''' <paramref name="outputDriveInfo"/>. La función devuelve
        ''' <c>True</c> ó <c>False</c> dependiendo del resultado de
        ''' la conversión y emitiendo un mensaje de error apropiado en
        ''' <paramref name="outputMensajeError" />
        ''' </summary>
        ''' <param name="ruta">Ruta de la unidad al objeto como
        ''' cadena de caracteres</param>
        ''' <param name="outputDriveInfo">[OUT] Variable que contendra
        ''' el objeto <c>System.IO.DriveInfo></c> resultado de la
        ''' conversión de la cadena <paramref name="ruta" />,
        ''' si la operación se efectua con éxito (la propiedad contendra 
        ''' un valor <c>Nothing</c> si la cadena nos se ha podido convertir).></param>
        ''' <param name="outputMensajeError">[OUT] Mensaje de error
        ''' emitido en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si ha convertido el objeto de manera
        ''' normal sin problemas,<br />
        ''' <c>False</c> si se produce un error en la conversión.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ruta As String, _
                                        ByRef outputDriveInfo As System.IO.DriveInfo, _
                                        ByRef outputMensajeError As String) _
                                          As Boolean

            ' Variable de ejecución
            Dim bEjecucion As Boolean = True

            ' Garantizando los valores de salida por defecto
            ' esto son especialmente importantes en los
            ' bloques [Try..Atrapa...Finalmente]
            outputDriveInfo = Nothing
            outputMensajeError = String.Empty

            Dim unidadString As String = String.Empty
            ' Nothing becomes empty, and the text is then trimmed and upper-cased. Example: "
            ' d:\datos " becomes "D:\DATOS".
            unidadString = If(ruta, String.Empty).Trim().ToUpper(CultureInfo.CurrentCulture)

            ' Whitespace-only input is already empty after the Trim above.
            If (String.IsNullOrWhiteSpace(unidadString)) Then
                TryParse = False
                outputMensajeError =
                    " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " +
                    System.Environment.NewLine +
                    " que contiene la ruta al objeto [System.IO.DriveInfo] correspondiente" +
                    System.Environment.NewLine +
                    " Tipo: [ArgumentException] - El valor de la ruta (path) es:." +
                    System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
                Return TryParse
            Else
                ' --> La cadena tiene un valor
                ' 
                If (unidadString.Length > 3) Then
                    ' Keeps only the first three characters, so any full path reduces to its root:
                    ' "D:\DATOS\A.TXT" becomes "D:\". A UNC path such as "\\SERVIDOR\X" becomes
                    ' "\\S" and fails the checks below.
                    unidadString = unidadString.Substring(0, 3)
                End If

                Select Case unidadString.Length
                    Case 0 ' no hay letra definida
                        bEjecucion = False
                        outputMensajeError = "La letra de la unidad no puede ser una cadenas vacia (Empry)"
                    Case 1 'solo se ha definido una unidad, sin los dos puntos
                        ' A single character must be a letter. Example: "c" becomes "C:\".
                        If (Not Char.IsLetter(unidadString(0))) Then
                            bEjecucion = False
                            outputMensajeError = "La primera letra de la unidad no es una letra mayúscula" +
                              " o minúscula de la 'a' a la 'z'"
                        Else
                            ' Builds the root from the platform separators, which are ':' and '\'
                            ' on Windows.
                            unidadString = unidadString.ToUpper() & Path.VolumeSeparatorChar & Path.DirectorySeparatorChar
                        End If
                    Case 2 ' por si pone DVD-ROM "D:" ó Unidad Remota "Z:"
                        ' Two characters must be a letter followed by the volume separator.
                        ' Example: "d:" becomes "D:\", while "d\" is rejected.
                        If (Char.IsLetter(unidadString(0)) AndAlso unidadString(1) = Path.VolumeSeparatorChar) Then
                            unidadString &= Path.DirectorySeparatorChar
                        Else
                            bEjecucion = False
                            ' Error messages quote the original ruta, not the trimmed and
                            ' upper-cased text.
                            outputMensajeError = String.Format(CultureInfo.CurrentCulture, _
                                                           "La cadena [{0}], no tiene el fomato correcto de una unidad de disco (ejemplo [C:\])", _
                                                           ruta)
                        End If
                    Case 3
                        bEjecucion = False
                        ' Three characters must be exactly a letter, ':' and '\'. "C:/" is
                        ' rejected, because '/' is only the alternate separator.
                        If (Char.IsLetter(unidadString(0)) AndAlso _
                                unidadString(1) = Path.VolumeSeparatorChar AndAlso _
                                unidadString(2) = Path.DirectorySeparatorChar) Then
                            bEjecucion = True
                        End If

                        If (Not bEjecucion) Then
                            bEjecucion = False
                            outputMensajeError = String.Format(CultureInfo.CurrentCulture,
                                                           "La cadena [{0}], no tiene el fomato correcto de una unidad de disco (ejemplo [C:\])",
                                                           ruta)
                        End If
                    Case Else
                        bEjecucion = False
                        outputMensajeError = String.Format(CultureInfo.CurrentCulture, _
                                                           "La cadena [{0}], no tiene el fomato correcto de una unidad de disco (ejemplo [C:\])", _
                                                           ruta)
                End Select

                ' Por defecto
                TryParse = False

                ' Only a root that passed the checks above reaches the DriveInfo constructor.
                If (bEjecucion) Then
                    ' Any exception from the constructor is absorbed. The result is False, and
                    ' outputMensajeError stays empty on this path.
                    Try
                        outputDriveInfo = New System.IO.DriveInfo(unidadString)
                        TryParse = True
                    Catch ex As Exception
                        ' Lanzada la excepción, el resultado de TryParse = False '
                        TryParse = False
                    End Try
                End If

            End If

            Return TryParse

        End Function

#End Region

#Region " Existe "

        ''' <summary>
        ''' Devuelve un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta de la unidad
        ''' a comprobar
        ''' </param>
        ''' <returns>Un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ruta As String) _
                                       As Boolean

            ' GetDrives is read on every call, so drives attached or removed since the last call
            ' are seen.
            Dim coleccionUnidades() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
            Dim unidadAverificar As System.IO.DriveInfo = Nothing
            Dim unidadRevision As System.IO.DriveInfo = Nothing

            ' TryParse reduces any path to its root, so "E:\Datos\x.txt" only tests whether drive
            ' E: is listed.
            If (UtilDriveInfoHelper.TryParse(ruta, unidadAverificar)) Then
                ' If the loop finds no match, it ends and the False set here is the result.
                Existe = False
                For Each unidadRevision In coleccionUnidades
                    ' Both names are upper-cased before comparing. Example: "c:\" matches "C:\".
                    ' IsReady is not consulted, so a listed drive with no media still counts as
                    ' existing. GenerarInformeDisco checks IsReady separately before reading
                    ' volume data.
                    If (unidadRevision.Name.ToString(CultureInfo.CurrentCulture).ToUpper(CultureInfo.CurrentCulture) = _
                           unidadAverificar.Name.ToString(CultureInfo.CurrentCulture).ToUpper(CultureInfo.CurrentCulture)) Then
                        ' Comparación without Case --> comparando los nombres de las unidades
                        Return True
                    End If
                Next
            Else
                ' Cadena no convertible--> 
                ' Se devuelve False
                Return False
            End If


        End Function

        ''' <summary>
        ''' Devuelve un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Objeto <c>IO.DriveInfo</c>
        ''' que representa la unidad y cuya ruta se quiere comprobar.
        ''' </param>
        ''' <returns>Un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ficheroOCarpeta As System.IO.DriveInfo) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                Existe = False
            Else
                ' Name is already a root such as "C:\", and the string overload parses it again.
                Existe = UtilDriveInfoHelper.Existe(ficheroOCarpeta.Name)
            End If

        End Function

        ''' <summary>
        ''' Devuelve un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Objeto <c>IO.FileInfo</c>
        ''' que representa el fichero cuya ruta de la unidad se quiere comprobar.
        ''' </param>
        ''' <returns>Un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ficheroOCarpeta As System.IO.FileInfo) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                Existe = False
            Else
                ' Checks only the drive of the file's path. The file itself need not exist.
                Existe = UtilDriveInfoHelper.Existe(ficheroOCarpeta.FullName)
            End If

        End Function

        ''' <summary>
        ''' Devuelve un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Objeto <c>IO.DirectoryInfo</c>
        ''' que representa el directorio cuya ruta de la unidad se quiere comprobar.
        ''' </param>
        ''' <returns>Un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ficheroOCarpeta As System.IO.DirectoryInfo) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                Existe = False
            Else
                ' Checks only the drive of the folder's path. The folder itself need not exist.
                Existe = _
                    UtilDriveInfoHelper.Existe(ficheroOCarpeta.FullName)
            End If

        End Function

        ''' <summary>
        ''' Devuelve un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </summary>
        ''' <param name="ficheroOCarpeta">Objeto <c>IO.FileSystemInfo</c>
        ''' que representa el objeto cuya ruta de la unidad se quiere comprobar.
        ''' Puede ser, directiorio, Drive o Fichero.
        ''' </param>
        ''' <returns>Un valor <c>True</c> ó <c>False</c> en función de si
        ''' la unidad especificado por su ruta realmente
        ''' existe en el ordenador, comprobando, además que no
        ''' haya ninguna cuestión relativa a un recurso externo
        ''' como un disco DVD o un disquette que esta vacio.
        ''' </returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ficheroOCarpeta As System.IO.FileSystemInfo) As Boolean

            If (ficheroOCarpeta Is Nothing) Then
                Existe = False
            Else
                Existe = UtilDriveInfoHelper.Existe(ficheroOCarpeta.FullName)

            End If

        End Function

#End Region

#Region " CreateNewVolumenLabel "

        ''' <summary>
        ''' Builds an 11-digit label from the current UTC time: the year minus 2000 in two digits,
        ''' the day of year in three digits, then hour, minute and second in two digits each.
        ''' Example: day 5 at 08:04:03 contributes "005080403" after the year digits. Two calls
        ''' within the same second return the same label. The width specifiers pad but never cut, so
        ''' a year-minus-2000 value of 100 or more gives three year digits and a 12-character label.
        ''' </summary>
        Public Shared Function CreateNewVolumenLabel() As String

            ' Uses UTC so that the label does not depend on the machine's time zone or
            ' daylight-saving changes.
            Dim fechaHoraGMT As DateTime = DateTime.UtcNow

            Return _
                    String.Format(CultureInfo.CurrentCulture, _
                                   "{0,2:00}{1,3:000}{2,2:00}{3,2:00}{4,2:00}", _
                                    fechaHoraGMT.Year - 2000, fechaHoraGMT.DayOfYear,
                                    fechaHoraGMT.Hour,
                                    fechaHoraGMT.Minute,
                                   fechaHoraGMT.Second)

        End Function

#End Region


#Region " Generar informe de la unidad  "

        ''' <summary>
        ''' Genera un informe formateado de una unidad
        ''' de disco concreta.
        ''' <example>
        ''' If (UtilDriveInfoHelper.Existe("C:\")) Then grabar_informe(UtilDriveInfoHelper.GenerarInformeDisco("C:\"))
        ''' </example>
        ''' <example>
        ''' Dim unidadString As String = "D:\"
        ''' La operación puede codificarse enlazando los métodos <br />
        ''' Funciones simples:<br />
        ''' <code> 
        ''' If (UtilDriveInfoHelper.Existe("C:\")) Then grabar_informe(UtilDriveInfoHelper.GenerarInformeDisco("C:\"))
        ''' </code>
        ''' <br />
        ''' Funciones mediante llamadas a cada función por separado.<br />
        ''' <code> 
        ''' Dim informe As String
        ''' Dim unidad As System.IO.DriveInfo
        ''' <br />
        ''' If (UtilDriveInfoHelper.Existe(unidadString)) Then
        '''     If (UtilDriveInfoHelper.TryParse(unidadString, unidad)) Then
        '''         informe = UtilDriveInfoHelper.GenerarInformeDisco(unidad)
        '''         grabar_informe(informe)
        '''     Else
        '''         MessageBox.Show(" No se ha podido generar el informe",_ 
        '''                         " PROBLEMAS DE CONVERSION",_ 
        '''                         Windows.Forms.MessageBoxButtons.OKCancel,_ 
        '''                         Windows.Forms.MessageBoxIcon.Error )
        '''     End If 
        ''' Else
        '''    MessageBox.Show(" La unidad no existe en este ordenador", _
        '''                    " DRIVE INEXISTENTE",_
        '''                    Windows.Forms.MessageBoxButtons.OKCancel,_ 
        '''                    Windows.Forms.MessageBoxIcon.Error )
        ''' End If
        ''' <br />
        ''' </code>
        ''' </example>
        ''' </summary>
        ''' <param name="unidad">Objeto <c>IO.DriveInfo</c> que
        ''' genera el informe detallado</param>
        ''' <returns>El informe formateado de la unidad</returns>
        ''' <remarks></remarks>
        Public Shared Function GenerarInformeDisco(ByVal unidad As System.IO.DriveInfo) As String

            Dim informe As String

            If (UtilDriveInfoHelper.Existe(unidad)) Then
                ' EXISTE la unidad
                Using writer As New System.IO.StringWriter(CultureInfo.CurrentCulture)

                    With unidad
                        writer.WriteLine(" Drive:              {0}", .Name)
                        writer.WriteLine(" Tipo de Drive:      {0}", .DriveType.ToString)
                        ' VolumeLabel, DriveFormat and the size properties throw IOException on a
                        ' drive that is not ready, such as an empty DVD drive, so they are read
                        ' only inside this branch.
                        If .IsReady Then
                            writer.WriteLine(" Volumen:            [{0}]", .VolumeLabel.ToString.TrimEnd)
                            writer.WriteLine(" Sistema de archivos:{0}", .DriveFormat.ToString(CultureInfo.CurrentCulture))
                            ' "{0, 15}" right-aligns each figure in a 15-character column, so the
                            ' three size lines line up.
                            writer.WriteLine(" Capacidad:          {0, 15}", .TotalSize.ToString(CultureInfo.CurrentCulture))
                            ' Used space is total minus the space available to the current user,
                            ' so quota limits count as used. Example: 500000000000 total with
                            ' 120000000000 available prints 380000000000.
                            writer.WriteLine(" Espacio utilizado:  {0, 15}", (.TotalSize - .AvailableFreeSpace))
                            writer.WriteLine(" Bytes libres:       {0, 15}", .AvailableFreeSpace.ToString(CultureInfo.CurrentCulture))
                        Else
                            writer.WriteLine(" El dispositivo no esta disponible")
                        End If
                    End With

                    writer.Flush()
                    informe = writer.ToString()
                End Using
            Else
                ' The drive is not listed by GetDrives. This text is returned instead of throwing.
                informe = String.Format(System.Globalization.CultureInfo.CurrentCulture,
                                             " Unidad [{0}],  no existe en este ordenador [Ref (2)] ",
                                             unidad.Name.ToString(System.Globalization.CultureInfo.CurrentCulture))
            End If

            Return informe

        End Function

#End Region

#Region " Generar informe de todos los discos disponibles  "

        ''' <summary>
        ''' Genera el informe detallado de todas las unidades
        ''' de disco (<c>IO.DriveInfo</c>) instaladas en el ordenador
        ''' </summary>
        ''' <returns>Cadena formateada de todas la unidades de disco
        ''' instaladas en este ordenado.</returns>
        ''' <remarks></remarks>
        Public Shared Function GenerarInformeTodosLosDiscos() As String

            ' Drives are listed once here, but each report below calls Existe, which lists them
            ' all again.
            Dim todasLasUnidades() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
            Dim unidad As System.IO.DriveInfo

            Using writer As New System.IO.StringWriter(CultureInfo.CurrentCulture)
                ' The Try surrounds the whole loop, so the first failing drive ends the report.
                ' Drives already written are kept, and the error text follows them.
                Try
                    For Each unidad In todasLasUnidades
                        Call writer.WriteLine(UtilDriveInfoHelper.GenerarInformeDisco(unidad))
                        Call writer.WriteLine("----------------------------------- >>")
                        Call writer.Flush()
                    Next
                Catch ex As Exception
                    Call writer.WriteLine("----------------------------------- >>")
                    Call writer.WriteLine("PROBLEMAS")
                    Call writer.WriteLine(ex.Message)
                    Call writer.WriteLine("----------------------------------- >>")
                    Call writer.Flush()
                End Try
                Call writer.Flush()
                ' ToString is evaluated before the Using block disposes the writer.
                Return writer.ToString()
            End Using

        End Function

        ''' <summary>
        ''' Genera el informe detallado de la unidad
        ''' de disco (<c>IO.DriveInfo</c>) indicada por su ruta
        ''' </summary>
        ''' <param name="unidad">Cadena de caracteres con la ruta de
        ''' un directorio asociado a la unidad cuyo informe
        ''' se va a procesar</param>
        ''' <returns>Cadena detallada con la información
        ''' de la unidad.</returns>
        ''' <remarks></remarks>
        Public Shared Function GenerarInformeDisco(ByVal unidad As String) As String

            Dim informe As String
            Dim unidadParse As System.IO.DriveInfo = Nothing
            Dim msgError As String = String.Empty



            ' Any path is accepted, so "C:\Datos\a.txt" reports drive C:. On failure the report is
            ' just the parse message, which is empty when the DriveInfo constructor was the step
            ' that failed.
            If (UtilDriveInfoHelper.TryParse(unidad, unidadParse, msgError) = False) Then
                informe = msgError 'converstión GENERAR INFORME
            ElseIf (unidadParse Is Nothing) Then
                'informe, NO HAN PASADO POR EL FILTRO DE "TRYPARSE" 
                informe = msgError
            Else
                ' SI HA PASADO POR EL FILTRO DE "TRYPARSE"
                ' PROCEDO A GENERAR EL INFORME
                informe = UtilDriveInfoHelper.GenerarInformeDisco(unidadParse)

            End If

            Return informe

        End Function

#End Region

    End Class

End Namespace
