Imports System.IO

Namespace Util.IO

    ''' <summary>
    ''' Funciones de utilidad para gestionar los directorios
    ''' (<c>System.IO.DirectoryInfo</c>) de este ordenador.
    ''' </summary>
    ''' <remarks></remarks>
    Friend NotInheritable Class UtilDirectoryInfoHelper

        ''' <summary>
        ''' Denegado el constructor
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

#Region " Existe "

        ''' <summary>
        ''' Devuelve <c>True</c> si el directorio de la ruta existe.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta a comprobar</param>
        ''' <returns><c>True</c> si el directorio existe.</returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ruta As String) As Boolean

            ' The message is discarded. Use the two-argument overload to read it.
            Dim msgError As String = String.Empty
            Return UtilDirectoryInfoHelper.Existe(ruta, msgError)

        End Function

        ''' <summary>
        ''' Devuelve <c>True</c> si el directorio de la ruta existe,
        ''' emitiendo un mensaje apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta a comprobar</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje emitido
        ''' en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si el directorio existe.</returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal ruta As String,
                                      ByRef outputMensajeError As String) As Boolean

            ' Cleared first so that no text from the caller survives on any path.
            outputMensajeError = String.Empty
            Dim bResultado As Boolean

            ' Checked here as well as in TryParse so that this overload returns its own "does not
            ' exist" message.
            If (String.IsNullOrWhiteSpace(ruta)) Then
                bResultado = False
                outputMensajeError = " ¡¡¡¡ PROBLEMA !!!" + System.Environment.NewLine +
                    " NO ... El directorio NO EXISTE" + System.Environment.NewLine +
                    " La cadena que contiene la ruta del directorio tiene un valor" + System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                Dim directorio As System.IO.DirectoryInfo = Nothing
                ' TryParse resolves the containing folder through Path.GetDirectoryName, so
                ' "C:\Datos\Informes" tests "C:\Datos". A trailing separator keeps the last
                ' folder. On failure the TryParse message is passed on unchanged.
                If (UtilDirectoryInfoHelper.TryParse(ruta, directorio, outputMensajeError)) Then
                    bResultado = UtilDirectoryInfoHelper.Existe(directorio, outputMensajeError)
                Else
                    bResultado = False
                End If
            End If

            Return bResultado

        End Function

        ''' <summary>
        ''' Devuelve <c>True</c> si el directorio existe.
        ''' </summary>
        ''' <param name="di">Objeto <c>System.IO.DirectoryInfo</c> a comprobar</param>
        ''' <returns><c>True</c> si el directorio existe.</returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal di As System.IO.DirectoryInfo) As Boolean

            Dim msgError As String = String.Empty
            Return UtilDirectoryInfoHelper.Existe(di, msgError)

        End Function

        ''' <summary>
        ''' Devuelve <c>True</c> si el directorio existe,
        ''' emitiendo un mensaje apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="di">Objeto <c>System.IO.DirectoryInfo</c> a comprobar</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje emitido
        ''' en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si el directorio existe.</returns>
        ''' <remarks></remarks>
        Public Shared Function Existe(ByVal di As System.IO.DirectoryInfo,
                                      ByRef outputMensajeError As String) As Boolean

            outputMensajeError = String.Empty
            Dim bResultado As Boolean

            If (di Is Nothing) Then
                outputMensajeError = " ¡¡¡¡ PROBLEMA !!!" + System.Environment.NewLine +
                    " NO ... El directorio NO EXISTE" + System.Environment.NewLine +
                    " El objeto [IO.DirectoryInfo] tiene un valor [Nothing]."
                bResultado = False
            Else
                ' DirectoryInfo caches Exists after its first read. Refresh forces a new look at
                ' the disk, so a folder created or deleted since then is reported correctly.
                di.Refresh()
                Dim bExiste As Boolean = di.Exists
                If (bExiste) Then
                    ' On success the message is informative, not empty. Callers must use the
                    ' return value, not the text, to detect a problem.
                    outputMensajeError = " SI ... El Directorio SI EXISTE" + System.Environment.NewLine +
                        " El directorio [" + di.FullName + "]" + System.Environment.NewLine +
                        " SI existe en el disco de este ordenador"
                Else
                    outputMensajeError = " NO ... El Directorio NO EXISTE" + System.Environment.NewLine +
                        " El directorio [" + di.FullName + "]" + System.Environment.NewLine +
                        " NO existe en el disco de este ordenador"
                End If
                bResultado = bExiste
            End If

            Return bResultado

        End Function

#End Region

#Region " CreateSiNoExiste "

        ''' <summary>
        ''' Crea el directorio de la ruta si no existe.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta del directorio</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje emitido
        ''' en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si el directorio se ha creado.</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateSiNoExiste(ByVal ruta As String,
                                                ByRef outputMensajeError As String) As Boolean

            outputMensajeError = String.Empty
            Dim bResultado As Boolean

            If (String.IsNullOrWhiteSpace(ruta)) Then
                bResultado = False
                outputMensajeError = " ¡¡¡¡ PROBLEMA !!!" + System.Environment.NewLine +
                    " NO ... El directorio NO puede crearse" + System.Environment.NewLine +
                    " La cadena que contiene la ruta del directorio tiene un valor" + System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                Dim directorio As System.IO.DirectoryInfo = Nothing
                ' As in Existe, the folder created is the one Path.GetDirectoryName yields: the
                ' parent of a path that has no trailing separator.
                If (UtilDirectoryInfoHelper.TryParse(ruta, directorio, outputMensajeError)) Then
                    bResultado = UtilDirectoryInfoHelper.CreateSiNoExiste(directorio, outputMensajeError)
                Else
                    bResultado = False
                End If
            End If

            Return bResultado

        End Function

        ''' <summary>
        ''' Crea el directorio si no existe.
        ''' </summary>
        ''' <param name="di">Objeto <c>System.IO.DirectoryInfo</c> a crear</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje emitido
        ''' en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si el directorio se ha creado.</returns>
        ''' <remarks></remarks>
        Public Shared Function CreateSiNoExiste(ByVal di As System.IO.DirectoryInfo,
                                                ByRef outputMensajeError As String) As Boolean

            outputMensajeError = String.Empty
            Dim bResultado As Boolean
            Dim bCreado As Boolean

            If (di Is Nothing) Then
                outputMensajeError = " ¡¡¡¡ PROBLEMA !!!" + System.Environment.NewLine +
                    " NO ... El directorio NO puede crearse" + System.Environment.NewLine +
                    " El objeto [IO.DirectoryInfo] tiene un valor [Nothing]."
                bResultado = False
            Else
                ' An existing directory yields False here, so False alone does not mean that
                ' creation failed.
                If (di.Exists) Then
                    outputMensajeError = " ¡¡¡ ATENCION !!!! ...  El directorio EXISTE" + System.Environment.NewLine +
                        " El directorio [" + di.FullName + "]" + System.Environment.NewLine +
                        " Ya existe en el disco de este ordenador" + System.Environment.NewLine +
                        " Proceso --> NO ejecutado"
                    bCreado = False
                Else
                    Try
                        ' Create also makes any missing parent folders.
                        di.Create()
                        outputMensajeError = " El directorio [" + di.FullName + "]" + System.Environment.NewLine +
                            " se ha creado sin problemas en el disco de este ordenador"
                        bCreado = True
                    Catch ex As IOException
                        ' Only IOException is turned into a False result, with its text placed in
                        ' the message.
                        outputMensajeError = " ¡¡¡¡ PROBLEMA !!!!  Directorio [" + di.FullName + "]" + System.Environment.NewLine +
                            " El proceso de Creacion del directorio ha fallado" + System.Environment.NewLine +
                            " Error:-> " + ex.Message
                        bCreado = False
                    Catch ex As Exception
                        outputMensajeError = " ¡¡¡¡ PROBLEMA !!!!  Directorio [" + di.FullName + "]" + System.Environment.NewLine +
                            " El proceso de Creacion del directorio ha fallado" + System.Environment.NewLine +
                            " Error:-> " + ex.Message
                        bCreado = False
                        ' Any other exception, such as UnauthorizedAccessException, propagates
                        ' after the message is set.
                        Throw
                    End Try
                End If
                bResultado = bCreado
            End If

            Return bResultado

        End Function

#End Region

#Region " TryParse "

        ''' <summary>
        ''' Convierte una cadena con una ruta en el objeto
        ''' <c>System.IO.DirectoryInfo</c> de su directorio.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta</param>
        ''' <param name="outputDirectoryInfo">[OUT] Directorio resultado de la conversión</param>
        ''' <returns><c>True</c> si la conversión se efectua con éxito.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ruta As String,
                                        ByRef outputDirectoryInfo As System.IO.DirectoryInfo) As Boolean

            Dim msgError As String = String.Empty
            Return UtilDirectoryInfoHelper.TryParse(ruta, outputDirectoryInfo, msgError)

        End Function

        ''' <summary>
        ''' Convierte una cadena con una ruta en el objeto
        ''' <c>System.IO.DirectoryInfo</c> de su directorio, emitiendo
        ''' un mensaje de error apropiado en <paramref name="outputMensajeError"/>.
        ''' </summary>
        ''' <param name="ruta">Cadena con la ruta</param>
        ''' <param name="outputDirectoryInfo">[OUT] Directorio resultado de la conversión
        ''' (<c>Nothing</c> si la cadena no se ha podido convertir)</param>
        ''' <param name="outputMensajeError">[OUT] Mensaje de error
        ''' emitido en la condición de salida de la función.</param>
        ''' <returns><c>True</c> si la conversión se efectua con éxito.</returns>
        ''' <remarks></remarks>
        Public Shared Function TryParse(ByVal ruta As String,
                                        ByRef outputDirectoryInfo As System.IO.DirectoryInfo,
                                        ByRef outputMensajeError As String) As Boolean

            ' Both outputs are reset first, so every False path leaves outputDirectoryInfo as
            ' Nothing.
            outputDirectoryInfo = Nothing
            outputMensajeError = String.Empty
            Dim bResultado As Boolean

            If (String.IsNullOrWhiteSpace(ruta)) Then
                bResultado = False
                outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                    " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                    " Tipo: [ArgumentException] - El valor de la ruta (path) es:." + System.Environment.NewLine +
                    " [Nothing], [Empty], o [es toda espacios en blanco]."
            Else
                ' ArgumentNullException must stay ahead of ArgumentException, which it derives
                ' from. If the order were reversed, its handler would never be reached.
                Try
                    ' Drops the last path segment. "C:\Datos\a.txt" gives "C:\Datos", and
                    ' "C:\Datos\" gives "C:\Datos". A root such as "C:\" gives Nothing, which
                    ' makes the DirectoryInfo constructor throw ArgumentNullException and this
                    ' function return False.
                    Dim nombreDirectorio As String = Path.GetDirectoryName(ruta)
                    outputDirectoryInfo = New System.IO.DirectoryInfo(nombreDirectorio)
                    bResultado = True
                Catch ex As ArgumentNullException
                    outputDirectoryInfo = Nothing
                    bResultado = False
                    outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                        " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                        " Tipo: [ArgumentNullException] - El valor de la ruta (path) es [Nothing]."
                Catch ex As System.Security.SecurityException
                    outputDirectoryInfo = Nothing
                    bResultado = False
                    outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                        " [" + ruta + "]" + System.Environment.NewLine +
                        " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                        " Tipo: [SecurityException] - El llamador no dispone del permiso requerido."
                Catch ex As ArgumentException
                    outputDirectoryInfo = Nothing
                    bResultado = False
                    outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                        " [" + ruta + "]" + System.Environment.NewLine +
                        " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                        " Tipo: [ArgumentException] - La ruta (path) path contiene caracteres no válidos, como:, <, > o | ."
                Catch ex As PathTooLongException
                    outputDirectoryInfo = Nothing
                    bResultado = False
                    outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                        " [" + ruta + "]" + System.Environment.NewLine +
                        " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                        " Tipo: [PathTooLongException] - La ruta de acceso especificada, supera la longitud máxima definida por el sistema."
                Catch ex As Exception
                    outputDirectoryInfo = Nothing
                    bResultado = False
                    outputMensajeError = " ¡¡¡¡ ERROR !!! --> En el proceso de conversión de la cadena " + System.Environment.NewLine +
                        " [" + ruta + "]" + System.Environment.NewLine +
                        " que contiene la ruta al objeto [IO.DirectoryInfo] correspondiente" + System.Environment.NewLine +
                        " Tipo: [" + ex.GetType().ToString() + "] - " + ex.Message
                End Try
            End If

            ' Every failure, including unexpected exception types, ends here as False. This
            ' overload does not throw.
            Return bResultado

        End Function

#End Region

    End Class

End Namespace
