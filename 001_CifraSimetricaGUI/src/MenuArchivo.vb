' Keeps one text document in memory and moves it between a WinForms TextBox and disk through open
' and save dialogs. DocumentoAGuardar holds the text last read or about to be written,
' NombreCompletoFichero holds the current path, and PendienteGrabacion marks unsaved changes. The
' flag is only ever set to False here, so the caller must raise it. Every save overload stores its
' text in DocumentoAGuardar and ends in the parameterless Accion_ArchivoGuardar. That method
' writes to the known path, or falls back to Save As, which records the chosen path and calls it
' again. New and Open first offer to save pending changes and act on the Yes/No/Cancel answer.
Option Explicit On
Option Strict On
Option Infer Off

Imports System
Imports System.IO
Imports System.Globalization
Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.ComponentModel


Friend Class MenuArchivo

    ''' <summary>
    ''' Empty until an Open succeeds or a Save As path is chosen. While it is empty,
    ''' Accion_ArchivoGuardar() opens the Save As dialog instead of writing directly.
    ''' </summary>
    Public Property NombreCompletoFichero As String = String.Empty

    ''' <summary>
    ''' When False, the save question is skipped entirely: New clears the box at once and Open goes
    ''' straight to the file dialog. None of the save methods reset it.
    ''' </summary>
    Public Property PendienteGrabacion As Boolean

    Public Property ControlTextBox As TextBox

    ''' <summary>
    ''' Each overload that takes text or a TextBox overwrites this before delegating, so the
    ''' parameterless save and the prompt work on whatever was stored last.
    ''' </summary>
    Public Property DocumentoAGuardar As String = String.Empty

    ''' <summary>
    ''' Reads the backing field directly; both Nothing and "" count as empty, which suppresses the
    ''' save prompt.
    ''' </summary>
    Public ReadOnly Property DocumentoIsEmpty As Boolean
        Get
            Return String.IsNullOrEmpty(_DocumentoAGuardar)
        End Get
    End Property

#Region "Funcionalidad general"

    ''' <summary>
    ''' Returns None without showing anything unless changes are pending and there is stored text.
    ''' Button3 (Cancel) is the default, so pressing Enter neither saves nor discards.
    ''' </summary>
    Private Function Accion_PreguntarSiGuardoUltimasModificaciones() As DialogResult
        Dim respuesta As DialogResult = DialogResult.None
        Try
            If (_PendienteGrabacion AndAlso (DocumentoIsEmpty = False)) Then
                Using cadenaParaMostrar As New System.IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
                    cadenaParaMostrar.WriteLine("Hay modificaciones en el texto pendientes de guardar")
                    cadenaParaMostrar.WriteLine("")
                    cadenaParaMostrar.WriteLine("¿Deseas guardarlas ahora?")
                    cadenaParaMostrar.Flush()

                    respuesta = MessageBox.Show(cadenaParaMostrar.ToString(), "Modificaciones pendientes guardar",
                                                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                MessageBoxDefaultButton.Button3, MessageBoxOptions.DefaultDesktopOnly)
                End Using

            End If
        Catch ex As Exception
            Throw
        End Try
        Return respuesta
    End Function

    ''' <summary>
    ''' Passes the user's answer through unchanged, so callers can tell saved (Yes), discarded (No),
    ''' aborted (Cancel) and not asked (None) apart. The save runs only on Yes and may itself open
    ''' Save As.
    ''' </summary>
    Public Function Accion_GuardarUltimasModificaciones() As DialogResult
        Dim respuesta As DialogResult = DialogResult.None
        Try
            respuesta = Accion_PreguntarSiGuardoUltimasModificaciones()
            If respuesta = DialogResult.Yes Then
                Accion_ArchivoGuardar()
            End If
        Catch ex As Exception
            Throw
        End Try
        Return respuesta
    End Function

#End Region

#Region "Funcionalidad archivo"

    Public Sub Accion_ArchivoNuevo(ByRef unTextBox As TextBox)
        Try
            ' An empty box returns before any prompt, so there is nothing to ask about or clear.
            If unTextBox.Text.Length < 1 Then
                Exit Sub
            End If

            ' Copies the box text first, so the prompt's emptiness check and any save triggered by
            ' Yes use the current text.
            DocumentoAGuardar = unTextBox.Text

            Dim respuesta As DialogResult = DialogResult.None
            respuesta = Accion_GuardarUltimasModificaciones()
            Select Case respuesta
                Case DialogResult.Yes
                    ' The save already ran on Yes. Without a file name Save As was cancelled and
                    ' nothing was written, so the text and the flag stay.
                    If Not String.IsNullOrEmpty(NombreCompletoFichero) Then unTextBox.Clear() : _PendienteGrabacion = False
                Case DialogResult.No
                    unTextBox.Clear() : _PendienteGrabacion = False
                ' Cancel leaves the text, the flag and the file name untouched.
                Case DialogResult.Cancel

                ' None means no changes were pending or nothing was stored, so the box is cleared
                ' without asking.
                Case DialogResult.None
                    unTextBox.Clear() : _PendienteGrabacion = False
                ' The prompt only yields Yes, No, Cancel or None. Any other DialogResult member
                ' gets an InvalidEnumArgumentException that names the module, class and method.
                Case Else
                    Throw ErrorCaseElse(System.Reflection.MethodBase.GetCurrentMethod().Module.Name(),
                                        System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name(),
                                        System.Reflection.MethodBase.GetCurrentMethod().Name(),
                                        "respuesta", respuesta.ToString())
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Accion_ArchivoAbrir(ByRef unTextBox As TextBox)
        Dim respuesta As String =  Nothing
        Try
            respuesta = Accion_ArchivoAbrir()
            ' Only a non-empty result replaces the box text. A cancelled dialog, a failed read and
            ' an empty file all return "", which leaves the box as it was.
            If Not (respuesta Is Nothing) AndAlso (respuesta.Length >= 1)      Then
                unTextBox.Text = respuesta
            End If
        Catch ex As Exception
            Throw
        Finally
            respuesta = Nothing
        End Try
    End Sub

    Public Function Accion_ArchivoAbrir() As String
        Dim openFileDialog1 As OpenFileDialog = Nothing
        Try
            ' This overload does not copy any TextBox first, so a Yes here saves whatever
            ' DocumentoAGuardar last held.
            If _PendienteGrabacion Then
                ' guardo lo que tenga pendiente
                Dim respuesta As DialogResult = DialogResult.None
                respuesta = Accion_GuardarUltimasModificaciones()
                ' Cancel keeps the pending changes and opens nothing.
                If respuesta = DialogResult.Cancel Then Return String.Empty
                ' The flag is cleared after Yes or No, before the dialog is shown. If the dialog
                ' is then cancelled, it stays False.
                _PendienteGrabacion = False
            End If

            Dim myStream As Stream = Nothing
            openFileDialog1 = New OpenFileDialog()

            openFileDialog1.Title = "Abrir un Fichero de texto"
            ' Pre-fills the dialog with the current path when there is one.
            If Not String.IsNullOrEmpty(NombreCompletoFichero) Then
                openFileDialog1.FileName = NombreCompletoFichero
            End If
            openFileDialog1.InitialDirectory = "c:\"

            openFileDialog1.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
            openFileDialog1.FilterIndex = 1
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            openFileDialog1.RestoreDirectory = True
            ' With these checks the dialog refuses non-existent files or folders, so OpenFile is
            ' only reached for an existing file.
            openFileDialog1.CheckFileExists = True
            openFileDialog1.CheckPathExists = True
            openFileDialog1.ValidateNames = True

            If openFileDialog1.ShowDialog() = DialogResult.OK Then

                Try
                    myStream = openFileDialog1.OpenFile()

                    If (myStream IsNot Nothing) Then
                        Using sr As StreamReader = New StreamReader(myStream)
                            ' The three state updates come after ReadToEnd, so if the read throws,
                            ' the stored document and flag also keep their earlier values.
                            DocumentoAGuardar = sr.ReadToEnd()
                            NombreCompletoFichero = openFileDialog1.FileName
                            _PendienteGrabacion = False
                            sr.Close()
                        End Using
                        ' Returning inside the Try still runs both Finally blocks, which close the
                        ' stream and dispose the dialog.
                        Return DocumentoAGuardar
                    End If
                Catch ex As Exception
                    ' Read errors are shown here and not rethrown; the file name stays as it was
                    ' and nothing is returned.
                    MessageBox.Show("No puedo leer el fichero. Original error: " + ex.Message, "Error",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error,
                                    MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly,
                                    False)
                Finally
                    ' The StreamReader has usually closed this stream already; calling Close again
                    ' on a closed Stream does nothing.
                    If (myStream IsNot Nothing) Then myStream.Close()
                End Try

            End If
        Catch ex As Exception
            Throw
        Finally
            If openFileDialog1 IsNot Nothing Then openFileDialog1.Dispose()
        End Try
        ' When the dialog is cancelled or the read fails nothing was read, and an empty string
        ' leaves the caller's text as it is.
        Return String.Empty
    End Function

    ''' <summary>
    ''' Shared helper with no dialog and no state change. Nothing throws ArgumentNullException and
    ''' "" throws ArgumentException. Otherwise it returns the whole file through
    ''' My.Computer.FileSystem.ReadAllText, and I/O errors propagate.
    ''' </summary>
    Public Shared Function Accion_ArchivoAbrir(ByVal NombreCompletoDelFicheroEnDisco As String) As String
        ' condiciones iniciales
        If (NombreCompletoDelFicheroEnDisco Is Nothing) Then
            Throw New ArgumentNullException("NombreCompletoDelFicheroEnDisco", "No se permite un valor nothing")
        End If
        If (NombreCompletoDelFicheroEnDisco = String.Empty) Then
            Throw New ArgumentException("No se permite un valor vacio", "NombreCompletoDelFicheroEnDisco")
        End If

        Try
            Return My.Computer.FileSystem.ReadAllText(NombreCompletoDelFicheroEnDisco)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Overridable Sub Accion_ArchivoAgregar(ByRef unTextBox As TextBox)
        Throw New NotImplementedException("Esta función no esta implementada")
    End Sub

    Public Overridable Sub Accion_ArchivoCerrar(ByRef unTextBox As TextBox)
        Throw New NotImplementedException("Esta función no esta implementada")
    End Sub

    Public Sub Accion_ArchivoGuardar(ByVal unTextBox As TextBox)
        Try
            ' An empty box returns silently here, whereas the GuardarComo overloads show a message
            ' for the same case.
            If unTextBox.Text.Length < 1 Then
                Exit Sub
            End If
            DocumentoAGuardar = unTextBox.Text
            Accion_ArchivoGuardar()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Accion_ArchivoGuardar(ByVal elDocumentoAGuardar As String)
        Try
            ' A Nothing argument fails on .Length with a NullReferenceException, which is
            ' rethrown.
            If elDocumentoAGuardar.Length < 1 Then
                Exit Sub
            End If
            DocumentoAGuardar = elDocumentoAGuardar
            Accion_ArchivoGuardar()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' After a successful Open or Save As the path is known, so this writes directly without a
    ''' dialog. Only when no path was ever set does it go through Save As.
    ''' </summary>
    Public Sub Accion_ArchivoGuardar()
        If Not IsNothing(NombreCompletoFichero) AndAlso (String.IsNullOrEmpty(NombreCompletoFichero) = False) Then
            Accion_ArchivoGuardar(NombreCompletoFichero, DocumentoAGuardar)
        Else
            Accion_ArchivoGuardarComo()
        End If
    End Sub

    ''' <summary>
    ''' Shared writer that replaces the whole file (append is False). It rejects an empty document,
    ''' so calling the parameterless save with a known path but empty DocumentoAGuardar throws
    ''' instead of writing an empty file.
    ''' </summary>
    Public Shared Sub Accion_ArchivoGuardar(mombreCompletoDelFicheroEnDisco As String, elDocumentoAGuardar As String)
        ' condiciones iniciales
        If (mombreCompletoDelFicheroEnDisco Is Nothing) Then
            Throw New ArgumentNullException("mombreCompletoDelFicheroEnDisco", "No se permite un valor Nothing")
        End If
        If (mombreCompletoDelFicheroEnDisco = String.Empty) Then
            Throw New ArgumentException("No se permite un valor vacio", "mombreCompletoDelFicheroEnDisco")
        End If
        If (elDocumentoAGuardar Is Nothing) Then
            Throw New ArgumentNullException("elDocumentoAGuardar", "No se permite un valor Nothing")
        End If
        If (elDocumentoAGuardar = String.Empty) Then
            Throw New ArgumentException("No se permite un valor vacio", "elDocumentoAGuardar")
        End If
        Try
            My.Computer.FileSystem.WriteAllText(mombreCompletoDelFicheroEnDisco, elDocumentoAGuardar, False)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub Accion_ArchivoGuardarComo(ByVal unTextBox As TextBox)
        Try
            ' Unlike Accion_ArchivoGuardar(TextBox), empty text gets an information box before
            ' returning.
            If unTextBox.Text.Length = 0 Then
                MessageBox.Show("No hay nada que guardar", "?????", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                Exit Sub
            End If
            DocumentoAGuardar = unTextBox.Text

            Accion_ArchivoGuardarComo()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Accion_ArchivoGuardarComo(ByVal elDocumentoAGuardar As String)
        Try

            ' Same empty-text handling as the TextBox overload; a Nothing argument fails on
            ' .Length and is rethrown.
            If elDocumentoAGuardar.Length = 0 Then
                MessageBox.Show("No hay nada que guardar", "?????", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                Exit Sub
            End If
            DocumentoAGuardar = elDocumentoAGuardar

            Accion_ArchivoGuardarComo()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Shows the save dialog, pre-filled with the current path. On Cancel nothing is written and
    ''' the path is unchanged.
    ''' </summary>
    Public Sub Accion_ArchivoGuardarComo()
        Dim saveFileDialog1 As SaveFileDialog = Nothing
        Try
            saveFileDialog1 = New SaveFileDialog()

            saveFileDialog1.Title = "Guardar archivo como ..."
            If Not (String.IsNullOrEmpty(NombreCompletoFichero)) Then
                saveFileDialog1.FileName = NombreCompletoFichero
            End If

            saveFileDialog1.Filter = "Todos los archivos (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.CheckPathExists = True
            saveFileDialog1.ValidateNames = True

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The path is stored before the call below, so Accion_ArchivoGuardar() finds it
                ' set and writes directly instead of coming back here.
                NombreCompletoFichero = saveFileDialog1.FileName 'su ubicacion
                Accion_ArchivoGuardar()
            End If
        Catch ex As Exception
            ' The only method that logs an exception through My.Application.Log before rethrowing
            ' it.
            My.Application.Log.WriteException(ex)
            Throw
        Finally
            If saveFileDialog1 IsNot Nothing Then saveFileDialog1.Dispose()
        End Try
    End Sub

#End Region

#Region "Funcionalidad extra"

    Public Overridable Sub Accion_ArchivoGuardarTodo(ByRef unTextBox As TextBox)
        Throw New NotImplementedException("Esta función no esta implementada")
    End Sub

    Public Overridable Sub Accion_ArchivoGuardarComoWeb(ByVal elDocumentoHTMLAGuardar As String)
        Throw New NotImplementedException("Esta función no esta implementada")
    End Sub

    Public Overridable Sub Accion_ArchivoGuardarComoSoap(ByRef unTextBox As TextBox)
        Throw New NotImplementedException("Esta función no esta implementada")
    End Sub

#End Region

#Region "Funcionalidades para lanzar ERRORES"

''' <summary>
''' Builds and logs the exception but returns it rather than throwing, so the caller must Throw it,
''' as Accion_ArchivoNuevo does. The first line joins module, class and method with "&gt;" so the
''' failing call site can be read at a glance.
''' </summary>
Public Shared Function ErrorCaseElse(ByVal nombreDelEjecutable As String,
                                     ByVal nombreDeLaClase As String,
                                     ByVal nombreDeLaFuncion As String,
                                     ByVal nombreDeLaEnumeracion As String,
                                     ByVal valorEnumeracion As String) As InvalidEnumArgumentException
    Try
        Using cadenaParamostrar As New System.IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
            cadenaParamostrar.WriteLine("ERROR EN: >" + nombreDelEjecutable + ">" + nombreDeLaClase + ">" + nombreDeLaFuncion)
            cadenaParamostrar.WriteLine("Problemas en la enumeración: " + nombreDeLaEnumeracion)
            cadenaParamostrar.WriteLine("Valor recibido : " + valorEnumeracion)
            cadenaParamostrar.WriteLine("Este error se ha producido porque se han modificado los miembros")
            cadenaParamostrar.WriteLine("de la enumeración y no se ha modificado el código que los maneja")
            cadenaParamostrar.WriteLine("")
            cadenaParamostrar.Flush()

            ' The same text goes to the application log at Error level and into the exception
            ' message.
            My.Application.Log.WriteEntry(cadenaParamostrar.ToString, TraceEventType.Error)

            ' ToString is evaluated before Using disposes the writer, so the message is complete
            ' when the exception is created.
            Return New InvalidEnumArgumentException(cadenaParamostrar.ToString)
        End Using
    Catch ex As Exception
        Throw
    End Try
End Function

#End Region

End Class
