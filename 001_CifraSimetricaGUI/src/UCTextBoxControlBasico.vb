Imports System.IO
Imports System.Text
Imports System.ComponentModel

''' <summary>
''' Control UCTextBox estandar de .NET
''' </summary>
''' <remarks>
''' Incluye las siguientes propiedades:
''' - Obtiene / Establece un valor que indica si el control COMPUESTO acepta arrastrar y soltar (soportado tanto los drag como los drop) 
'''   -> Esta propiedad por defecto está a true, en las ultimas actualizaciones, los drag  y los drop estan activos
'''   -> Solo es desactiva si se utiliza la correcta propiedad.
'''   -> Intentado evitar confusiones y "mezclas" para los usuarios.
''' - ¿Se comprueba que el control tenga un valor apto si/no
'''   -> La propiedad [CausesValidation = True] activa las validaciones. 
'''   -> Si el valor no se permite, entonces se activara un mensaje de error.
'''   -> La propiedad [CausesValidation = False] desactiva todas las validaciones (el control se considera valido siempre).
'''   -> Valor por defecto = True-> CausesValidation siempre e incondicionalmente a True.
''' </remarks>
Friend Class UCTextBoxControlBasico
    Inherits System.Windows.Forms.TextBox
    Implements IValidarControl

#Region "Propiedades"


    ''' <summary>Indicador. Indica si las validaciones han de ser ruidosas o no.</summary>
    Private _AvisarConSonidos As Boolean = False

    ''' <summary>Predeterminado, indicador "_AvisarConSonidos". Indica si las validaciones han de ser ruidosas o no. No es verdadero.</summary>
    Private Const _AVISAR_CON_SONIDOS As Boolean = False

    ''' <summary>Control ErrorProvider encargado de señalar los errores al usuario.</summary>
    Dim _errorProviderInterno As System.Windows.Forms.ErrorProvider = Nothing

    ''' <summary>Indicador. Muestra si el control tiene siempre que tener un valor o puede ser omitido.</summary>
    Private _valoresVaciosPermitidos As Boolean = True

    ''' <summary>Predeterminado, indicador "_valoresVaciosPermitidos". Muestra si el control tiene siempre que tener un valor o puede ser omitido.</summary>
    Private Const _VALORES_VACIOS_PERMITIDOS As Boolean = True

    ''' <summary> Evento que se dispara cuando cambia el valor del error provider</summary>
    <Description(" Evento que se dispara cuando cambia el valor del error provider")>
    <Category("Z_DelControl")>
    Public Event ErrorProviderChanged As EventHandler(Of EventArgs)

    ''' <summary>
    ''' Valor que indica si se tocan sonidos cuando hay un error o no
    ''' </summary>
    <Description("Valor que indica si se tocan sonidos cuando hay un error o no")>
    <Category("Z_DelControl")>
    Public Property ZAvisarConSonidos() As Boolean
        Get
            Return _AvisarConSonidos
        End Get
        Set(value As Boolean)
            _AvisarConSonidos = value
        End Set
    End Property

    ''' <summary>
    ''' Resetear el valor del control a su valor por defecto
    ''' </summary>
    Private Sub ResetZAvisarConSonidos()
        ' The designer finds ResetZAvisarConSonidos and ShouldSerializeZAvisarConSonidos by name.
        ' Renaming the property without renaming these breaks Reset and serialization in the
        ' Properties window.
        ZAvisarConSonidos = _AVISAR_CON_SONIDOS
    End Sub

    ''' <summary>
    ''' Valor que indica si se ha de serializar el valor de la propiedad, o no
    ''' </summary>
    ''' <returns>Verdadero si es necesario incluirla en el archivo recurso, falso en caso contrario</returns>
    Private Function ShouldSerializeZAvisarConSonidos() As Boolean
        ' Only a non-default value (True) is written into the designer file.
        If Me.ZAvisarConSonidos.Equals(_AVISAR_CON_SONIDOS) Then
            Return False
        End If
        Return True
    End Function

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Lanza un pitido de alerta, por evento de error
    ''' </summary>
    Private Sub ZBeep()
        If _AvisarConSonidos Then
            My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
        End If
    End Sub

    ''' <summary>
    ''' Eliminar el mensaje de error
    ''' </summary>
    Public Sub ZSetErrorClear()
        ' The provider is created lazily on the first clear or set. ZGetErrorProvider returns
        ' Nothing until then.
        If _errorProviderInterno Is Nothing Then
            _errorProviderInterno = New ErrorProvider ' o quizás sea informacion
        End If

        ' An empty message removes the icon.
        _errorProviderInterno.SetError(Me, String.Empty)
        ' The event is raised on every call, even when no error was shown before.
        RaiseEvent ErrorProviderChanged(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Mostrar el mensaje de error + poner en rojo + AnularSonidos una vez
    ''' </summary>
    ''' <remarks>Solo se muestra el primer mensaje</remarks>
    ''' <param name="mensajeError">Mensaje de error o informacion a mostrar</param>
    Public Sub ZSetError(ByVal mensajeError As String)
        If _errorProviderInterno Is Nothing Then
            _errorProviderInterno = New ErrorProvider ' o quizás sea informacion
        End If

        _errorProviderInterno.SetError(Me, mensajeError)
        ' The beep only sounds when ZAvisarConSonidos is True.
        ZBeep()
        RaiseEvent ErrorProviderChanged(Me, New EventArgs)
    End Sub


    ''' <summary>
    ''' ¿Se está mostrando el icono de error (información) ?
    ''' </summary>
    Public Function ZSetErrorIconoVisible() As Boolean
        ' A missing provider, or a message that is blank or whitespace only, counts as no icon
        ' shown.
        If Not _errorProviderInterno Is Nothing AndAlso Not String.IsNullOrWhiteSpace(_errorProviderInterno.GetError(Me)) Then
            Return True
        Else
            Return False
        End If
    End Function


#Region "Propiedad: .ZGetEventoError"
    ''' <summary>
    ''' Obtener el error provider interno
    ''' </summary>
    Friend Function ZGetErrorProvider() As System.Windows.Forms.ErrorProvider
        Return _errorProviderInterno
    End Function

#End Region

    ''' <summary>
    ''' Limpiar el control, valor y error provider
    ''' </summary>
    Public Shadows Sub Clear()
        ' Clear is Shadows, so calling Clear through a TextBoxBase reference empties the text but
        ' leaves the error icon in place.
        MyBase.Clear()
        Me.ZSetErrorClear()
    End Sub

    ''' <summary>
    ''' Limpiar el control, valor y error provider
    ''' </summary>
    Public Sub ZClear()
        MyBase.Clear()
        Me.ZSetErrorClear()
    End Sub


    ''' <summary>
    ''' Devuelve si el control está vacío o no
    ''' </summary>
    ''' <returns><c>True</c> si el control está vacío; <c>False</c>, en caso contrario.</returns>
    Public Function ZIsEmpry() As Boolean
        ' Whitespace-only text counts as empty, the same rule ZIsValid uses.
        Return String.IsNullOrWhiteSpace(Me.Text)
    End Function


#End Region

#Region "Programación asíncrona"

    ''' <summary>
    ''' Obtener/Definir la existencia (o no) de un valor en el Textbox.
    ''' </summary>
    ''' <value><c>True</c> Se permiten valores vacios, <c>False</c> si no se permiten valores vacios. </value>
    <Description(" ¿El control puede tener un valor vacio? si/no (¿Se permite que el control tenga valores vacios?) La propiedad [CausesValidation = False] desactiva todas las validaciones La propiedad [CausesValidation = True] activa las validaciones. Si no se permiten valores vacios, entonces se activara un mensaje de error Valor por defecto = True-> puede tener valores vacios")>
    <Category("Z_DelControl")>
    Public Property ZValoresVaciosPermitidos() As Boolean
        Get
            ' This flag is only read by ZIsValid.
            Return _valoresVaciosPermitidos
        End Get
        Set(ByVal valor As Boolean)
            _valoresVaciosPermitidos = valor
        End Set
    End Property

    ''' <summary>
    ''' Resetear/ restaurar el valor del control al valor por defecto
    ''' </summary>
    Private Sub ResetZValoresVaciosPermitidos()
        ZValoresVaciosPermitidos = _VALORES_VACIOS_PERMITIDOS
    End Sub

    ''' <summary>
    ''' Valor que indica si se ha de serializar el valor de la propiedad, o no
    ''' </summary>
    ''' <returns>True si es necesario serializar el valor de la propiedad, nada en caso contrario</returns>
    Private Function ShouldSerializeZValoresVaciosPermitidos() As Boolean
        ' True is the default, so only False is written into the designer file.
        If Me.ZValoresVaciosPermitidos = True Then
            Return False
        End If

        Return True
    End Function


#Region "Proiedad: .Text "


    '''<summary> Obtener / Definir el valor del control del texto (Asíncrono) </summary>
    Private Delegate Sub SetTextCallback(ByVal cadena As String)

    '''<summary> Texto del control (Asíncrono) </summary>
    Private Sub SetTextAsincrono(ByVal cadena As String)

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        If Me.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf SetTextAsincrono)
            ' Invoke blocks the calling thread until the UI thread has applied the text.
            Me.Invoke(d, New Object() {cadena})
        Else
            ' Text set before the control is created is kept too, and shown once it is created.
            MyBase.Text = cadena
        End If
    End Sub

    ''' <summary>
    ''' Obtener / Definir the text associated with this control.
    ''' </summary>
    ''' <returns>The text associated with this control.</returns>
    ''' <PermissionSet><IPermission class="System.Security.Permissions.FileIOPermission" version="1" Read="*AllFiles*" PathDiscovery="*AllFiles*" /></PermissionSet>
    Public Shadows Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal cadena As String)
            ' From another thread the whole set runs on the control's thread, because the
            ' comparison, ScrollToCaret and Invalidate touch the control too.
            If Me.InvokeRequired Then
                Me.Invoke(New SetTextCallback(Sub(texto) Me.Text = texto), cadena)
                Exit Property
            End If
            ' Equal text is skipped.
            If MyBase.Text <> cadena Then
                SetTextAsincrono(cadena)

                'Seleccionar hasta el final con la barra vertical TEXTBOX
                Me.ScrollToCaret()

                'mandarle a repintarse
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Obtener / Definir the text associated with this control.
    ''' </summary>
    ''' <returns>The text associated with this control.</returns>
    ''' <PermissionSet><IPermission class="System.Security.Permissions.FileIOPermission" version="1" Read="*AllFiles*" PathDiscovery="*AllFiles*" /></PermissionSet>
    Public Property Ztext() As String
        Get
            ' This goes through the shadowed Text, so it follows the same Invoke rule.
            Return Me.Text
        End Get
        Set(ByVal cadena As String)
            Me.Text = cadena
        End Set
    End Property
#End Region


#Region "Métodos: .Append "
    '''<summary> Añadir texto en el control (Asíncrono) </summary>
    Private Delegate Sub SetAppendTextCallback(ByVal cadena As String)

    '''<summary> Añadir texto en el control (Asíncrono) </summary>
    Private Sub SetAppendText(ByVal cadena As String)

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        'en http://en.csharp-online.net/index.php?title=User_Interface_in_the_Worker_Thread
        ' How To: Deliver Information to a Form During Asynchronous File Downloading
        If Me.InvokeRequired Then
            Dim d As New SetAppendTextCallback(AddressOf SetAppendText)
            Me.Invoke(d, New Object() {cadena})
        Else

            'comprobacion que el control está creado
            ' porque no está completamente inicializado
            If Me.Created() Then
                ' AppendText puts the caret at the end, and ScrollToCaret keeps the newest line
                ' visible.
                Me.AppendText(cadena)
                'Seleccionar hasta el final con la barra vertical TEXTBOX
                Me.ScrollToCaret()
            Else
                'NO hay logica para eso que no esté inicializado el control (se hace a propósito, supuestamente no hay problemas de seguridad
            End If
        End If
    End Sub

    Public Sub ZAppendText(ByVal cadena As String)
        ' Nothing or empty strings are ignored, so no Invoke round trip happens for them.
        If String.IsNullOrEmpty(cadena) = False Then
            SetAppendText(cadena)
        End If
    End Sub

    ''' <summary>
    ''' Append text in an asincronous way, adding a CRLF at the end
    ''' </summary>
    ''' <param name="cadena">Text to add</param>
    Public Sub ZAppendTextAppendCrLf(ByVal cadena As String)
        ' The newline is always appended. In VB, Nothing + NewLine gives just the newline, so an
        ' empty call still adds a blank line.
        SetAppendText(cadena + Environment.NewLine())
    End Sub

#End Region

#End Region

#Region "Eventos, Drag and Drop"

#Region "Eventos y Propiedades públicas"

    ''' <summary>
    ''' Obtiene / Establece un valor que indica si el control COMPUESTO acepta arrastrar y soltar
    ''' </summary>
    ''' <value>Valor que indica si se aceptan las funciones de arrastrar</value>
    ''' <remarks>
    ''' -> Esta propiedad por defecto está a true, en las ultimas actualizaciones, los drag  y los drop estan activos
    ''' -> Solo es desactiva si se utiliza la correcta propiedad.
    ''' -> Intentado evitar confusiones y "mezclas" para los usuarios.
    ''' </remarks>
    <Description(" Obtiene / Establece un valor que indica si el control COMPUESTO acepta arrastrar y soltar")>
    <Category("Z_DelControl")>
    Public Overrides Property AllowDrop() As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(ByVal valor As Boolean)
            If MyBase.AllowDrop <> valor Then
                MyBase.AllowDrop = valor
                ' The control is repainted only when the flag actually changes.
                Me.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Disparado cuando se ha acabado de *arrastrar/soltar* correctamente la información desde el control.
    ''' Se arrastra y se suelta en el interior de este control
    ''' </summary>
    Public Event DragEnd As EventHandler(Of EventArgs)

    'Por ahora, no es necesario implementar el evento: ==>> DragStart

#End Region

#Region "Drag and Drop"

    ''' <summary>
    ''' Detecta el evento de un elemento (texto) arrastrado sobre el control
    ''' * determina qué se mostrará en el cursor, 
    ''' * y qué operación se realizará sobre el control
    ''' </summary>
    Private Sub TextBoxDragDrop_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' Detectar qué operación de ARRASTRE se va a realizar.
        detectarOperacionDragDropARealizar(sender, e)
    End Sub

    ''' <summary>
    ''' Detecta el evento de un elemento (texto) arrastrado sobre el control
    ''' * determina qué se mostrará en el cursor, 
    ''' * y qué operación se realizará sobre el control
    ''' </summary>
    Private Sub TextBoxDatos_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Detectar qué operación de ARRASTRE se va a realizar.
        detectarOperacionDragDropARealizar(sender, e)
    End Sub


#Region " Detectar qué operación de ARRASTRE se va a realizar."
    ''' <summary>
    ''' KeyState is a bit sum: 1 left button, 4 Shift, 8 Ctrl, 32 Alt. So 5 is Shift+left, 9
    ''' Ctrl+left, 13 Shift+Ctrl+left, 33 Alt+left and 41 Ctrl+Alt+left. Any combination involving
    ''' another button falls to None.
    ''' </summary>
    Private Shared Sub detectarOperacionDragDropARealizar(ByRef sender As Object, ByRef e As DragEventArgs)
        Select Case e.KeyState
            Case 1 '1 Left                 - If the left mouse button is pressed.
                ' ArrastreCopiarOperar
                e.Effect = DragDropEffects.Copy   ' Muestra el icono NORMAL
            Case 41 ' 41
                e.Effect = DragDropEffects.None ' no Drop
            Case 13 ' 13    SHIFT+CTRL+LEFT
                e.Effect = DragDropEffects.None ' no Drop
            Case 9 ' 9     CTRL+LEFT
                ' ArrastreMoverOperar
                e.Effect = DragDropEffects.Move
            Case 33 '33    ALT+LEFT
                ' ArrastreLinkOpera
                e.Effect = DragDropEffects.Link
            Case 5 ' 5     SHIFT+LEFT
                ' Compruebo si la operacion aceptada incluye la de mover
                e.Effect = e.AllowedEffect And DragDropEffects.Move
            Case Else
                e.Effect = DragDropEffects.None
        End Select
    End Sub
#End Region


    ''' <summary>
    ''' Detecta que se ha soltado el evento sobre el control
    ''' </summary>
    Private Sub TextBoxDatos_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' tb is typed as TextBox, so assignments to tb.Text use the base property directly and
        ' skip the Invoke rule of the shadowed Text.
        Dim tb As TextBox = CType(sender, TextBox)
        Dim recibido As Boolean

        'verificar si llega archivos con ruta
        '(si llega la ruta de un archivo DE WINDOWS
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Only the first dropped path is used. Any further files are ignored.
            tb.Text = (CType(e.Data.GetData(DataFormats.FileDrop, True), String()))(0)
            recibido = True

            'SI es un enlace----------------------------------
            If e.Effect = DragDropEffects.Link Then
                ' Si es un enlace, se muestra el contenido del archivo en el textbox
                Dim sr As StreamReader = Nothing
                Try
                    ' An Alt drop (Link) replaces the path with the file's contents. They are read
                    ' with the system ANSI code page unless the file starts with a byte order
                    ' mark.
                    sr = New StreamReader(tb.Text, System.Text.Encoding.Default)
                    tb.Text = sr.ReadToEnd
                    sr.Close()

                    ' asegurarse de que se ve el texto más reciente
                    tb.SelectionStart = tb.Text.Length
                    tb.ScrollToCaret()
                Catch ex1 As Exception
                    ' On a read failure the error text replaces the contents. recibido stays True,
                    ' so DragEnd is still raised.
                    tb.Text = "Error al abrir el fichero:" & Environment.NewLine & ex1.Message
                Finally
                    If sr IsNot Nothing Then
                        sr.Close()
                        sr.Dispose()
                        sr = Nothing
                    End If
                End Try
            End If
        End If


        'verificar si llega texto
        If e.Data.GetDataPresent(DataFormats.Text, True) Then
            ' This check runs after the file check, so when both formats are present the text
            ' overwrites the path.
            tb.Text = e.Data.GetData(DataFormats.Text).ToString
            recibido = True
        End If

        'verificar si llega algo apto
        If Not recibido Then
            ' Nothing usable was dropped: the asterisk sound plays and DragEnd is not raised.
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
            Exit Sub
        End If


        'En archivo recibido y OK
        RaiseEvent DragEnd(Me, New EventArgs)

    End Sub



    ''' <summary>
    ''' Si se pulsa la tecla Escape, se cancela la operacion.
    ''' </summary>
    Private Sub TextBoxDatos_QueryContinueDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles Me.QueryContinueDrag
        ' Cancel the drag if the Escape key is pressed.
        If e.EscapePressed Then
            ' Cancel ends the drag with DoDragDrop returning None.
            e.Action = DragAction.Cancel
        End If
    End Sub


    ''' <summary>
    ''' Detecta si hay movimiento del MOUSE sobre el Textbox. 
    ''' En caso de que el ratón salga del control con un botón pulsado, activa DoDragDrop, 
    ''' que comienza el arrastre de datos
    ''' ------------------------------------------------------------------------
    ''' Script que funciona para un cuadro de texto básico, no admite Formato Enriquecido
    ''' </summary>
    Private Sub TextBoxDatos_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' If no mouse button is down; do not process this event.
        If e.Button = 0 Then Exit Sub

        ' Make sure the TextBox has text.
        Dim tBox As TextBox = CType(sender, TextBox)
        ' An empty box never starts a drag.
        If tBox.Text.Length = 0 Then Exit Sub

        'mouse a "desbordamiento" izquierda
        Dim dentroDerecha As Boolean = e.X >= 0
        'mouse a "desbordamiento" derecha
        Dim dentroIzquierda As Boolean = e.X < tBox.Width
        'mouse a "desbordamiento" arriba
        Dim dentroArriba As Boolean = e.Y >= 0
        'mouse a "desbordamiento" abajo
        Dim dentroAbajo As Boolean = e.Y < tBox.Height
        ' A drag starts only once the pointer leaves the client area with a button held. Inside,
        ' the mouse keeps doing normal selection. With Width 200, X = -1 or X = 200 starts it.
        If ((dentroDerecha And dentroIzquierda) = False Or (dentroArriba And dentroAbajo) = False) Then ' fuera del control por alguna parte
            'arrastrando HAY MOVIMIENTO

            ' Create a DataObject and then copy selected text to it.
            Dim dataObj As New DataObject()

            ' If text is selected in TextBox, copy that.  Otherwise copy all text.
            If tBox.SelectionLength > 0 Then
                dataObj.SetData(DataFormats.Text, tBox.SelectedText)
            Else
                dataObj.SetData(DataFormats.Text, tBox.Text)
            End If

            ' Start the drag and determine the effect the user has selected.
            Dim effect As DragDropEffects = DragDropEffects.Copy Or DragDropEffects.Move
            ' DoDragDrop blocks until the drop finishes or is cancelled, and returns the effect
            ' the target accepted.
            effect = tBox.DoDragDrop(dataObj, effect)

            'para quitar lo seleccionado y llevar el cursor hasta el final
            If effect = 0 Then
                ' None means cancelled or rejected. The selection collapses and the caret moves to
                ' the end.
                tBox.SelectionLength = 0
                tBox.SelectionStart = tBox.Text.Length

                'Seleccionar hasta el final con la barra vertical TEXTBOX
                tBox.ScrollToCaret()
            End If


            'al mover, me quita el selecionado (para quitarlo de donde lo cogi)
            If effect = DragDropEffects.Move AndAlso tBox.SelectionLength > 0 Then
                ' After a Move only the selection is removed. A whole-text drag without a
                ' selection leaves the source text untouched.
                tBox.SelectedText = String.Empty
            End If


        End If


    End Sub

#End Region

#Region "Mouse Move"

    ''' <summary>
    ''' Tooltip interno del control
    ''' </summary>
    Private _toolTipInterno As ToolTip

    ''' <summary>
    ''' Evento: Mostrar "tooltip" con lo que va.
    ''' </summary>
    Private Sub Control_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseHover
        ' The tooltip is created on first hover and always shows the full current text.
        If _toolTipInterno Is Nothing Then _toolTipInterno = New ToolTip

        _toolTipInterno.SetToolTip(Me, Me.Text)
    End Sub

    Private Sub Control_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        If _toolTipInterno Is Nothing Then _toolTipInterno = New ToolTip

        ' The tip is emptied on leave so an old text is not shown on the next hover.
        _toolTipInterno.SetToolTip(Me, String.Empty)
    End Sub
#End Region

#Region "Operaciones del control en tiempo de ejecución"

#Region "Menú Edición "
    Public Sub ZMenuEdicionDeshacer()
        ' ClearUndo right after Undo leaves a single level, so a second undo cannot redo the
        ' change.
        If Me.CanUndo = True Then
            Me.Undo()
            Me.ClearUndo()
        End If
    End Sub
    Public Sub ZMenuEdicionCortar()
        'verificado si hay texto seleccionado
        If Me.SelectedText.Length > 0 Then
            Me.Cut()
        End If
    End Sub

    Public Sub ZMenuEdicionPegar()
        Try
            ' Declare variables and get the clipboard data.
            Dim data As iDataObject
            data = Clipboard.GetDataObject()

            ' With no selection, result becomes OK, so the paste happens at the caret without
            ' asking.
            Dim result As DialogResult = DialogResult.None

            ' Determine if there is any text in the Clipboard to paste into the text box
            If (data.GetDataPresent(DataFormats.Text)) Then
                'PREGUNTAR MICROSOFT WORD

                If Me.SelectionLength > 0 Then

                    'Como SE CORRESPONDE AL (msgbox) DE PEGAR en MICROSOFT WORD
                    result = MessageBox.Show(" [OK]     --> Pegamos sobre el texto seleccionado" & Environment.NewLine & _
                                           " [NO]     --> Pegamos al final de todo el texto" & Environment.NewLine & _
                                           " [Cancel] --> no realizar la operacion" & Environment.NewLine, _
                                             "EDICION PEGAR", _
                                             MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                                             MessageBoxDefaultButton.Button1, _
                                             MessageBoxOptions.DefaultDesktopOnly)
                Else
                    result = DialogResult.OK
                End If

                ' YesNoCancel returns Yes, No or Cancel. Yes, labelled [OK] in the message, pastes
                ' over the selection. Case Else only runs for any other result.
                Select Case result
                    Case DialogResult.Cancel
                        '[nada]
                    Case DialogResult.OK, DialogResult.Yes
                        'SE PEGA sobre el texto seleccionado 
                        MyBase.Paste()
                    Case DialogResult.No
                        'SE PEGA al final
                        Me.SelectionStart = Me.Text.Length
                        Me.SelectionLength = 0
                        MyBase.Paste()
                    Case Else
                        Dim msj As New StringBuilder
                        Dim saltolinea As String = Environment.NewLine
                        msj.Append(saltolinea)
                        msj.Append("Clase   :: " & System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name & saltolinea)
                        msj.Append("Función :: Pegar " & saltolinea)
                        msj.Append("Mensaje :: Error imposible en el [Selec Case], el [MensajeBox] envía mal los datos" & saltolinea)
                        msj.Append(" Valores permitidos, Yes, No, Cancel")
                        msj.Append(" Valores Recibido .: " & result.ToString)
                        msj.Append(" Esto es un error de programación. Contacta con tu administrador de sistemas")
                        Throw New System.ArgumentException(msj.ToString)
                End Select

            End If
        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace.
            Throw
        End Try
    End Sub

    Public Sub ZMenuEdicionBorrarTodo()
        ' This empties the text and also clears the error icon.
        ZClear()
    End Sub

    Public Sub ZMenuEdicionSeleccionarTodo()
        Me.SelectAll()
    End Sub

    Public Sub ZMenuEdicionCopiar()
        'verificado si hay texto seleccionado
        If Me.SelectionLength > 0 Then
            Me.Copy()
        End If
    End Sub

    Public Sub ZMenuEdicionCopiarTodo()
        ' The selection is saved and restored so that copying everything does not change what the
        ' user had selected. On empty text nothing is copied and the clipboard keeps its contents.
        Dim Seleccion As Integer = 0
        Dim Longitud As Integer = 0

        Seleccion = Me.SelectionStart
        Longitud = Me.SelectionLength

        ZMenuEdicionSeleccionarTodo()
        ZMenuEdicionCopiar()
        Me.SelectionStart = Seleccion
        Me.SelectionLength = Longitud
    End Sub



#End Region
#End Region

#End Region

#Region "Implementation interface Validar"

    ''' <summary>
    ''' Escuchador del evento que se dispara cuando se ha de revalidar el componente.
    ''' </summary>
    Public Sub ATextboxUnaLinea_ExcuchadorValidated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Validated
        ' Validated only fires when CausesValidation is True and Validating was not cancelled, so
        ' with CausesValidation False no message is ever set here.
        ZValidarExcuchadorEventoValidated()
    End Sub

    ''' <summary>
    ''' Validar el control.
    ''' Escuchador del evento que se dispara cuando se ha de revalidar el componente.
    ''' </summary>
    ''' <returns>
    ''' <c>true</c>  si es correcto,
    ''' <c>false</c> en caso de fallo y se activa el mensaje
    ''' </returns>
    Private Function ZValidarExcuchadorEventoValidated() As Boolean Implements IValidarControl.ZValidarExcuchadorEventoValidated
        Return ZValidarYCorregirMasMensaje()
    End Function


    ''' <summary>
    ''' Verifica si es apto o no el contenido del control.
    ''' </summary>
    ''' <returns><c>true</c> si el contenido del CUADRO DE TEXTO es válido,
    ''' <c>false</c> en caso contrario</returns>
    Public Function ZIsValid() As Boolean Implements IValidarControl.ZIsValid
        ' Read-only boxes and boxes that allow empties are always valid. Only an editable box with
        ' empties disallowed and blank or whitespace text fails.
        Dim todoOK As Boolean = True
        If Me.ReadOnly = False Then
            If _valoresVaciosPermitidos = False Then
                If String.IsNullOrWhiteSpace(Me.Text) Then
                    todoOK = False
                End If
            End If
        End If
        Return todoOK
    End Function


    ''' <summary>
    ''' Validar el control.
    ''' </summary>
    ''' <returns>
    ''' <c>true</c>  si es correcto,
    ''' <c>false</c> en caso de fallo y se activa el mensaje
    ''' </returns>
    Public Function ZValidarMasMensaje() As Boolean Implements IValidarControl.ZValidarMasMensaje
        ' The error is cleared first and then cleared or set again, so ErrorProviderChanged is
        ' raised twice per call. The beep only comes from the failing branch.
        Me.ZSetErrorClear()

        'verificar qué hay en lo recibido.
        Dim todoOk As Boolean = Me.ZIsValid

        'Validar el control
        If todoOk Then
            'Correcto
            'Informar cambios al errorprovider
            Me.ZSetErrorClear()
        Else
            'Incorrecto
            'Informar cambios al errorprovider
            Me.ZSetError("ERROR, El cuadro de texto está vacío (sin contenido)")
        End If
        Return todoOk
    End Function

    ''' <summary>
    ''' Contesta la propiedad de Validar (UI = Información en los componentes hacia el usuario).
    ''' </summary>
    Friend Function ZValidarYCorregirMasMensaje() As Boolean
        Return ZValidarMasMensaje()
    End Function

    ''' <summary>
    ''' Contesta la propiedad de Validar (UI = Información en los componentes hacia el usuario).
    ''' </summary>
    Private Function UCTextBoxControlBasico_ZValidarYCorregirMasMensaje() As Boolean Implements IValidarControl.ZValidarYCorregirMasMensaje
        ' This private interface implementation forwards to the Friend method, so both paths
        ' validate the same way.
        Return ZValidarYCorregirMasMensaje()
    End Function

#End Region

End Class
