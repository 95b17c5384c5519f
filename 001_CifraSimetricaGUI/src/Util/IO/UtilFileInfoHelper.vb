' Wraps System.IO.FileInfo with existence checks and path-to-FileInfo conversion that report
' problems through a ByRef Spanish message instead of throwing. It also builds a text report of a
' file's size and UTC timestamps. The string overload of Existe first calls TryParse to build the
' FileInfo, then hands it to the FileInfo overload, so a bad path and a missing file both yield
' False with a message. The short overloads pass String.Empty as the ByRef argument, so the
' message produced is discarded.
Imports System.Globalization
Imports System.IO

Namespace Util.IO
Friend Class UtilFileInfoHelper

    Public Shared Function Existe(nombreFicheroRutaCompleta As String) As Boolean
        Return Existe(nombreFicheroRutaCompleta, String.Empty)
    End Function ' ----

    ''' <summary>
    ''' Returns False without touching the disk for Nothing, empty or whitespace input. Otherwise
    ''' the result comes from TryParse and then Existe(FileInfo), and outputMensajeError ends up
    ''' holding the message of whichever step decided the result.
    ''' </summary>
    Public Shared Function Existe(
            nombreFicheroRutaCompleta As String,
            ByRef outputMensajeError As String
        ) As Boolean

        Dim ret As Boolean

        ' Cleared first so a caller reusing a variable never sees a message left from an earlier
        ' call.
        outputMensajeError = String.Empty

        'Comprobar el parámetro de entrada.
        If (String.IsNullOrWhiteSpace(nombreFicheroRutaCompleta)) Then
            ret = False
            outputMensajeError = " ¡¡¡¡ PROBLEMA !!!" & Environment.NewLine &
                " La cadena que contiene la el [Nombre de fichero] tiene un valor" & Environment.NewLine &
                " [Nothing], [Empty], o [es toda espacios en blanco]."
        Else
            Dim objFileInfo As FileInfo = Nothing

            ' When TryParse fails it has already filled outputMensajeError with the reason, so the
            ' Else branch only sets the result.
            If (TryParse(nombreFicheroRutaCompleta, objFileInfo, outputMensajeError)) Then
                ret = Existe(objFileInfo, outputMensajeError)
            Else
                ret = False
            End If

        End If ' ---- Fin ---- if ------------------------------------

        Return ret

    End Function ' ----

    Public Shared Function Existe(fi As FileInfo) As Boolean
        Return Existe(fi, String.Empty)
    End Function

    ''' <summary>
    ''' The message is filled on every path, including success, so a non-empty mensajeInformativo
    ''' does not mean failure here; only the return value says whether the file exists.
    ''' </summary>
    Public Shared Function Existe(fi As FileInfo,
                                  ByRef mensajeInformativo As String) As Boolean
        Dim ret As Boolean

        mensajeInformativo = String.Empty

        If (fi Is Nothing) Then
            mensajeInformativo = " ¡¡¡¡ PROBLEMA !!!" & Environment.NewLine &
                " NO ... El fichero NO EXISTE" & Environment.NewLine &
                " El objeto [IO.FileInfo] tiene un valor [Nothing]." ' ----
            ret = False
        Else
            ' FileInfo caches its state from the first query, so without Refresh a file created or
            ' deleted after the object was built would be reported by its old state.
            fi.Refresh()
            ' Exists is False for a directory path as well as for a missing file, so a folder name
            ' gets the "NO EXISTE" message.
            ret = fi.Exists

            If (ret) Then
                mensajeInformativo = " SI ... El fichero SI EXISTE" & Environment.NewLine &
                           " El fichero [" &
                           fi.FullName &
                           "]" & Environment.NewLine &
                           " SI existe en el disco de este ordenador"
            Else
                mensajeInformativo = " NO ... El fichero NO EXISTE" & Environment.NewLine &
                           " El fichero [" &
                           fi.FullName &
                           "]" & Environment.NewLine &
                           " NO existe en el disco de este ordenador"
            End If
        End If ' ---- Fin ---- if ----

        Return ret
    End Function

    Public Shared Function TryParse(nombreFicheroRutaCompleta As String,
                              ByRef outputFileInfo As FileInfo) As Boolean
        Return TryParse(nombreFicheroRutaCompleta, outputFileInfo, String.Empty)
    End Function ' ----

    ''' <summary>
    ''' Succeeds only when the object really is a FileInfo: a DirectoryInfo makes CType throw
    ''' InvalidCastException, which is caught and turned into False. A Nothing argument converts to
    ''' Nothing, so the method returns True with outputFileInfo left as Nothing.
    ''' </summary>
    Public Shared Function TryParse(
        objFileSystemInfo As FileSystemInfo,
        ByRef outputFileInfo As FileInfo) As Boolean

        outputFileInfo = Nothing

        Try
            outputFileInfo = CType(objFileSystemInfo, FileInfo)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Success means only that the FileInfo constructor accepted the path text. It does not check
    ''' that the file exists, which is what Existe does afterwards.
    ''' </summary>
    Public Shared Function TryParse(nombreFicheroRutaCompleta As String,
                              ByRef outputFileInfo As FileInfo,
                              ByRef outputMensajeError As String) As Boolean
        Dim ret As Boolean

        ' Both outputs are reset up front, so every failure branch returns Nothing with a
        ' non-empty message and success returns an empty message.
        outputFileInfo = Nothing
        outputMensajeError = String.Empty

        'Verificar el [nombre de fichero]
        If (String.IsNullOrWhiteSpace(nombreFicheroRutaCompleta)) Then
            ret = False
            outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena que contiene" & Environment.NewLine &
                " el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                " Tipo: [ArgumentException] - El valor del [nombre de fichero] es:." & Environment.NewLine &
                " [Nothing], [Empty], o [es toda espacios en blanco]."
        Else
            Try
                outputFileInfo = New FileInfo(nombreFicheroRutaCompleta)
                ret = True
            Catch objErrorArgumentNullException As ArgumentNullException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " que contiene la ruta al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [ArgumentNullException] - El valor de [nombre de fichero] es [Nothing]."

            Catch objErrorSecurity As System.Security.SecurityException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [SecurityException] - El llamador no dispone del permiso requerido."
            Catch objErrorArgument As ArgumentException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [ArgumentException] - [nombre de fichero] contiene caracteres no válidos, como:, <, > o | ."
            Catch objErrorUnauthorizedAccess As UnauthorizedAccessException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [UnauthorizedAccessException] -  Acceso al fichero denegado."
            Catch objErroPathTooLong As PathTooLongException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [PathTooLongException] - El [nombre de fichero] especificado, supera la longitud máxima definida por el sistema."
            Catch objErrorNotSupported As NotSupportedException
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [NotSupportedException] - El [nombre de fichero] contiene dos puntos (:) dentro de la cadena."
            Catch objError As Exception
                outputFileInfo = Nothing
                ret = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " & Environment.NewLine &
                    " [" & nombreFicheroRutaCompleta & "]" & Environment.NewLine &
                    " que contiene el nombre completo del fichero al objeto [IO.FileInfo] correspondiente" & Environment.NewLine &
                    " Tipo: [" & objError.GetType.ToString & "] - " & objError.Message
            End Try
        End If ' ---- Fin ---- String.IsNullOrWhiteSpace(nombreFicheroRutaCompleta = True ----

        Return ret
    End Function ' ----


    ''' <summary>
    ''' Returns a multi-line text with the full name, size and creation, last access and last write
    ''' times, or a single problem line for Nothing. The file must exist when this is called,
    ''' because FileInfo.Length throws for a missing file and nothing here catches it.
    ''' </summary>
    Public Shared Function GenerarInformeFile(objFileInfo As FileInfo) As String
        Dim ret As String

        Dim cultureInfoCurrentCulture As IFormatProvider
        cultureInfoCurrentCulture = CultureInfo.CurrentCulture

        ' The writer uses the current culture, so numbers come out with that culture's group and
        ' decimal separators.
        Using sw As New StringWriter(cultureInfoCurrentCulture)

            If (objFileInfo Is Nothing) Then
                sw.WriteLine("¡¡¡PROBLEMA !!! Valor del Objeto [IO.FileInfo]  es Nothing")
            Else
                sw.WriteLine("Tipo .....: {0} ", "Fichero")
                sw.WriteLine("Nombre ...: {0}", objFileInfo.FullName)

                Dim size As Long = objFileInfo.Length

                ' Megabytes are bytes divided by 1024*1024, rounded to two decimals. For example,
                ' 1,572,864 bytes gives 1.5, printed with "N" as 1.50 under a culture with two
                ' decimal digits. The exact byte count is printed beside it with "N0", as
                ' 1,572,864 under comma grouping.
                sw.WriteLine(String.Format(cultureInfoCurrentCulture, "Tamaño ...: {0} Mb  [{1} Bytes] ",
                                           Math.Round(size / (1024 * 1024), 2).ToString("N", cultureInfoCurrentCulture),
                                           size.ToString("N0", cultureInfoCurrentCulture)))

                sw.WriteLine(" ---Fechas interesantes ---- ")
                ' The "u" format writes the UTC time in the sortable yyyy-MM-dd HH:mm:ssZ pattern,
                ' which is exactly 20 characters, so the {0,20} alignment adds no padding.
                sw.WriteLine("Creación:        {0,20}  ", objFileInfo.CreationTimeUtc.ToString("u", cultureInfoCurrentCulture))
                sw.WriteLine("Último acceso:   {0,20}  ", objFileInfo.LastAccessTimeUtc.ToString("u", cultureInfoCurrentCulture))
                sw.WriteLine("Última escritura {0,20}  ", objFileInfo.LastWriteTimeUtc.ToString("u", cultureInfoCurrentCulture))
            End If ' Nothing

            ' The buffer is read with ToString before the Using block disposes the writer.
            sw.Flush()
            ret = sw.ToString()
        End Using

        Return ret
    End Function ' ----

End Class
End Namespace
