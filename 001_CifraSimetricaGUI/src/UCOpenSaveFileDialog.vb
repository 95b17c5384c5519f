' Builds a file-name input: a text box under an optional title label, with a row of small
' picture-box buttons at its right for help, browsing (open or save) and clearing, plus menu items
' for editing and for file and directory checks. Text, error and validation members forward to the
' inner TextBoxEntrada, while this class owns the layout, the tooltips and the file dialog.
' ZReDibujarControles is the single layout routine: Paint, Resize, error-provider changes, the
' button and title visibility setters and the dialog-mode setter all call it. It resizes the
' control itself before it places the children. Designer persistence uses ShouldSerialize/Reset
' pairs that compare each property with the defaults declared near the end, and closing the browse
' dialog, whether or not a file was chosen, runs validation with a message.
Option Strict On
Option Explicit On
Option Infer Off

Imports CifraSimetricaGUI.Util.IO


''' <summary>
''' Each IValidarControl member ends in a call on TextBoxEntrada; this class only decides when
''' validation runs, chiefly on its own Validated event and after the browse dialog closes.
''' </summary>
Public Class UCOpenSaveFileDialog
    Implements IValidarControl


    ''' <summary>
    ''' Selects which browse button is shown and which dialog AccionButtonExpandir opens; both the
    ''' layout and the dialog code throw InvalidEnumArgumentException for any other numeric value,
    ''' so a new member must be handled in both Select Case blocks.
    ''' </summary>
    Public Enum EFileDialog
        OpenFileDialog = 0
        SaveFileDialog = 1
    End Enum

    ''' <summary>
    ''' Cannot be a Const because Environment.NewLine is a property, not a constant expression; it
    ''' is the fallback help tooltip text and the Reset/ShouldSerialize default of
    ''' ZBotonAyudaTextoEmergente.
    ''' </summary>
    Private _TEXTO_TOOLTIP_AYUDA_EMERGENTE As String _
        = " Escribe un nombre de un fichero," & System.Environment.NewLine & _
        " Cópialo, arrástralo, o usa el botón examinar"

    Private Const _TEXTO_TOOLTIP_BORRAR_CONTENIDO As String _
        = "Borrar el contenido del cuadro de texto"

    ''' <summary>
    ''' Used only when the shared tooltip is first created; no property changes the open button's
    ''' text.
    ''' </summary>
    Private Const _TEXTO_TOOLTIP_OPEN_FICHERO As String _
        = "Examinar el disco para buscar un fichero"

    ' Se dispara cuando cambia el valor del texto
    <System.ComponentModel.Description(" Evento que se dispara cuando cambia el valor del texto"), _
      System.ComponentModel.Category("Z_DelControl")>
    Public Event TextChanged As EventHandler(Of EventArgs)

    ''' <summary>
    ''' Protected, so a derived control can raise TextChanged with a sender of its choice.
    ''' </summary>
    Protected Sub DispararEventoTextChanged(sender As Object, e As EventArgs)
        RaiseEvent TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Re-raises the inner text box's TextChanged with the same arguments, so subscribers get the
    ''' text box, not this control, as sender.
    ''' </summary>
    Private Sub TextBoxEntrada_TextChanged(sender As Object, e As EventArgs) Handles TextBoxEntrada.TextChanged
        DispararEventoTextChanged(sender, e)
    End Sub

    ' Se dispara cuando cambia el valor ErrorProvider
    <System.ComponentModel.Description(" Evento que se dispara cuando cambia el valor del ErrorProvider"), _
     System.ComponentModel.Category("Z_DelControl")> _
    Public Event ErrorProviderChanged As EventHandler(Of EventArgs)

    Protected Sub DispararEventoErrorProviderChanged(sender As Object, e As EventArgs)
        RaiseEvent ErrorProviderChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Layout runs before the event is re-raised, so the space for the error icon already matches
    ''' the new error state when subscribers react.
    ''' </summary>
    Private Sub TextBoxEntrada_ErrorProviderChanged(sender As Object, e As EventArgs) Handles TextBoxEntrada.ErrorProviderChanged
        ' cambia valor de la imagen
        ZReDibujarControles()
        DispararEventoErrorProviderChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Layout also runs on every paint, which picks up changes from setters that do not call
    ''' ZReDibujarControles themselves, such as ZLabelTituloAutoSize or ZLabelTituloTexto.
    ''' </summary>
    Private Sub UserControl_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ZReDibujarControles()
    End Sub
    Private Sub UserControl_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ZReDibujarControles()
    End Sub

    ''' <summary>
    ''' Shadows the base Font so that a new font is also pushed into every direct child control,
    ''' after which the location and size held before the change are put back; a saved size of 0 by
    ''' 0 is not restored.
    ''' </summary>
    Public Overloads Property Font As System.Drawing.Font
        Get
            Return MyBase.Font
        End Get
        Set(value As System.Drawing.Font)

            ' mantine la posicion que tenia de partida
            Dim posicionControl As System.Drawing.Point = Me.Location
            ' mantine el tamaño que tenia de partida
            Dim tamañoControl As System.Drawing.Size = Me.Size

            MyBase.Font = value

            Dim controlMas As System.Windows.Forms.Control
            For Each controlMas In Me.Controls
                controlMas.Font = Me.Font
            Next

            ' In design mode the width is nudged by one pixel and back, which causes two Resize
            ' events and so two layout passes before the location is restored.
            If Me.DesignMode = True Then
                ' https://msdn.microsoft.com/es-es/library/ms996395.aspx
                ' problema el parent se recoloca en el marco del formulario padre

                Me.Width += 1
                Me.Width -= 1

            End If

            ' Restoring the old Size raises Resize when it differs, and the layout pass may then
            ' change the height again to fit the text box height under the new font.
            Me.Location = posicionControl
            If tamañoControl <> New Drawing.Size(0, 0) Then
                Me.Size = tamañoControl
            End If
        End Set
    End Property

    ''' <summary>
    ''' Places the title, buttons and text box inside the client area, filling the buttons from the
    ''' right edge leftwards, after first forcing the client height to fit the text box and, if
    ''' shown, the title.
    ''' </summary>
    Private Sub ZReDibujarControles()
        Dim ClientRectangleWidth As Integer = Me.ClientRectangle.Width ' anchura menos un borde
        Dim ClientRectangleHeigth As Integer = Me.ClientRectangle.Height

        ' Target client height is the text box height plus the title height when the title is
        ' visible, e.g. 20 + 15 = 35, or just 20 with the title hidden.
        Dim ImageHeigth As Integer
        If LabelTitulo.Visible = True Then
            ImageHeigth = TextBoxEntrada.Height + LabelTitulo.Height
        Else
            ImageHeigth = TextBoxEntrada.Height
        End If

        ' Si las medidas son erroneas
        If Me.ClientRectangle.Height <> ImageHeigth Then
            ' A wrong height is corrected and the method returns; SetClientSizeCore raises Resize,
            ' which runs this method again with the right height to do the placement. Example: a
            ' client 50 high with a target of 35 becomes 35 on this pass and is laid out on the
            ' next.
            Me.SetClientSizeCore(Me.ClientRectangle.Width, ImageHeigth)
            Exit Sub
        End If

        ClientRectangleWidth = Me.ClientRectangle.Width ' anchura menos un borde

        ' Buttons are square, as tall as the text box but never above 24 pixels: a 20-pixel box
        ' gives 20-pixel buttons, a 30-pixel box gives 24.
        Dim sizeImagenes As Integer = TextBoxEntrada.Height
        If sizeImagenes > 24 Then
            ' Limito el tamaño de las Imagenes a un maximo de 24
            sizeImagenes = 24
        End If

        ' numberOfImage counts every reserved slot, buttons and error icon alike, and each slot is
        ' taken off the text box width.
        Dim numberOfImage As Integer = 0
        ' positionIniRight walks leftwards from the right edge, one button width for each visible
        ' button.
        Dim positionIniRight As Integer = Me.ClientRectangle.Width

        Dim labelTituloHeigth As Integer = 0

        ' The title spans the full width at the top and labelTituloHeigth pushes the buttons and
        ' text box below it; with the title hidden they start at 0.
        If LabelTitulo.Visible = True Then
            labelTituloHeigth = LabelTitulo.Height
            LabelTitulo.SetBounds(0, 0, ClientRectangleWidth, LabelTitulo.Height)
        End If

        ' Exactly one of the open and save buttons is made visible here, before the placement
        ' checks below read their Visible flags.
        Select Case Me.ZOperacionFileDialog
            Case EFileDialog.OpenFileDialog
                PictureBoxOpenFichero.Visible = True
                PictureBoxSaveFichero.Visible = False
            Case EFileDialog.SaveFileDialog
                PictureBoxOpenFichero.Visible = False
                PictureBoxSaveFichero.Visible = True
            Case Else
                ' Reached only for a value outside the enum, e.g. CType(2, EFileDialog) passed to
                ' ZOperacionFileDialog; the exception is then thrown by that setter's own layout
                ' call and again on each Paint or Resize.
                Throw New System.ComponentModel.InvalidEnumArgumentException( _
                      "¡¡¡ OJITO !!!" & _
                      "Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", _
                    CInt(Me.ZOperacionFileDialog), Me.ZOperacionFileDialog.GetType() _
                    )
        End Select

        ' botones por orden de derecha a izquierda
        ' primero mostrar ayuda, segundo expandir, tercero borrar contenido
        If PictureBoxMostrarAyuda.Visible = True Then ' Mostrar Ayuda
            ' hay una imagen
            numberOfImage += 1

            ' donde empieza
            positionIniRight -= sizeImagenes

            ' Envio la imagen
            PictureBoxMostrarAyuda.SetBounds(positionIniRight, labelTituloHeigth, sizeImagenes, sizeImagenes)
        End If
        ' Slots are filled in the order of these checks, so from the right edge: help, then open
        ' or save, then clear; a hidden button leaves no gap.
        If PictureBoxOpenFichero.Visible = True Then
            ' hay una imagen
            numberOfImage += 1

            ' donde empieza
            positionIniRight -= sizeImagenes

            ' Envio la imagen
            PictureBoxOpenFichero.SetBounds(positionIniRight, labelTituloHeigth, sizeImagenes, sizeImagenes)
        End If
        If PictureBoxSaveFichero.Visible = True Then
            ' hay una imagen
            numberOfImage += 1

            ' donde empieza
            positionIniRight -= sizeImagenes

            ' Envio la imagen
            PictureBoxSaveFichero.SetBounds(positionIniRight, labelTituloHeigth, sizeImagenes, sizeImagenes)
        End If
        If PictureBoxBorrarContenido.Visible = True Then
            ' hay una imagen
            numberOfImage += 1

            ' donde empieza
            positionIniRight -= sizeImagenes

            ' Envio la imagen
            PictureBoxBorrarContenido.SetBounds(positionIniRight, labelTituloHeigth, sizeImagenes, sizeImagenes)
        End If


        ' When the text box reports its error icon as visible, one more button width is taken off
        ' the text box, but no control is placed in that space here.
        Dim iconoErrorVisible As Boolean = ZSetErrorIconoVisible()
        ' Si hay un error
        If iconoErrorVisible = True Then
            ' hay una imagen
            numberOfImage += 1
        End If

        Dim anchuraTextBox As Integer
        ' Worked example: client width 200, text box 20 high, help, open and clear buttons visible
        ' and no error: the buttons land at x 180, 160 and 140, and the text box gets 200 - 3 * 20
        ' = 140 pixels; an error icon cuts that to 120.
        anchuraTextBox = ClientRectangleWidth - (sizeImagenes * numberOfImage)

        ' Envio el cuadro de texto
        TextBoxEntrada.SetBounds(0, labelTituloHeigth, anchuraTextBox, ImageHeigth)
    End Sub


    Private Sub PictureBoxMostrarAyuda_Click(sender As Object, e As EventArgs) Handles PictureBoxMostrarAyuda.Click
        AccionMostrarAyuda()
    End Sub

    ''' <summary>
    ''' Shows the current help tooltip text, so the help button, the help menu item and the hover
    ''' tip all show the same text; in design mode this is always the default text.
    ''' </summary>
    Private Sub AccionMostrarAyuda()
        MessageBox.Show(ZBotonAyudaTextoEmergente, _
            "Ayuda", MessageBoxButtons.OK, MessageBoxIcon.Information, _
            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Sub


    ''' <summary>
    ''' Designer defaults for the two button visibility properties, read by their Reset and
    ''' ShouldSerialize methods.
    ''' </summary>
    Private Const _BOTON_AYUDA_VISIBLE As Boolean = True
    Private Const _BOTON_BORRAR_CONTENIDO_VISIBLE As Boolean = True

    ' El boton de ayuda esta visible o no
    <System.ComponentModel.Description("El boton de ayuda esta visible o no"), _
    System.ComponentModel.Category("Z_DelControl")>
    Public Property ZBotonAyudaVisible() As Boolean
        Get
            Return PictureBoxMostrarAyuda.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Only a real change hides or shows the button and triggers a new layout.
            If PictureBoxMostrarAyuda.Visible <> value Then
                PictureBoxMostrarAyuda.Visible = value
                ZReDibujarControles()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Windows Forms designer finds ResetX and ShouldSerializeX by name: Reset restores the
    ''' default, and ShouldSerialize returning False keeps the value out of the generated designer
    ''' code.
    ''' </summary>
    Private Sub ResetZBotonAyudaVisible()
        ZBotonAyudaVisible = _BOTON_AYUDA_VISIBLE
    End Sub

    Private Function ShouldSerializeZBotonAyudaVisible() As Boolean
        If ZBotonAyudaVisible.Equals(_BOTON_AYUDA_VISIBLE) = True Then
            Return False
        End If
        Return True
    End Function

    ' Texto que se mostrara en la ayuda emergente
    ' La ayuda emergente se muestra solo sobre el Icono de ayuda del control
    <System.ComponentModel.Description(" Texto que se mostrara en la ayuda emergente " & _
        "La ayuda emergente se muestra solo sobre el Icono de ayuda del control"), _
      System.ComponentModel.Category("Z_DelControl")>
    Public Property ZBotonAyudaTextoEmergente() As String
        Get
            ' The text is read back from the shared ToolTip. An empty or whitespace tip, and any
            ' read in design mode, where ZGetToolTip returns an empty string, yields the default
            ' text instead.
            Dim textoTooltip As String = ZGetToolTip(PictureBoxMostrarAyuda)
            If String.IsNullOrWhiteSpace(textoTooltip) = True Then
                textoTooltip = _TEXTO_TOOLTIP_AYUDA_EMERGENTE
            End If
            Return textoTooltip
        End Get
        Set(ByVal value As String)
            ' In design mode ZSetToolTip ignores the call, so a value entered in the property grid
            ' is not kept and the getter goes on returning the default.
            ZSetToolTip(PictureBoxMostrarAyuda, value)
        End Set
    End Property
    Private Sub ResetZBotonAyudaTextoEmergente()
        ZBotonAyudaTextoEmergente = _TEXTO_TOOLTIP_AYUDA_EMERGENTE
    End Sub

    Private Function ShouldSerializeZBotonAyudaTextoEmergente() As Boolean
        ' Compares the getter's result, so a blank tip, which the getter turns into the default,
        ' is not serialized either.
        If ZBotonAyudaTextoEmergente = _TEXTO_TOOLTIP_AYUDA_EMERGENTE Then
            Return False
        End If
        Return True
    End Function

    Private Sub PictureBoxBorrar_Click(sender As Object, e As EventArgs) Handles PictureBoxBorrarContenido.Click
        ' Unlike the public ZClear, the clear button also clears the error state, and does so
        ' after the text has been emptied.
        ZClear()
        TextBoxEntrada.ZSetErrorClear()
    End Sub
    '' El boton Borrar cuadro de texto esta visible o no
    <System.ComponentModel.Description("El boton Borrar cuadro de texto esta visible o no"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZBotonBorrarContenidoVisible() As Boolean
        Get
            Return PictureBoxBorrarContenido.Visible
        End Get
        Set(ByVal value As Boolean)
            If PictureBoxBorrarContenido.Visible <> value Then
                PictureBoxBorrarContenido.Visible = value
                ZReDibujarControles()
            End If
        End Set
    End Property

    Private Sub ResetZBotonBorrarContenidoVisible()
        ZBotonBorrarContenidoVisible = _BOTON_BORRAR_CONTENIDO_VISIBLE
    End Sub

    Private Function ShouldSerializeZBotonBorrarContenidoVisible() As Boolean
        If ZBotonBorrarContenidoVisible.Equals(_BOTON_BORRAR_CONTENIDO_VISIBLE) = True Then
            Return False
        End If
        Return True
    End Function

    ' Texto que se mostrara en la ayuda emergente
    ' La ayuda emergente se muestra solo sobre el Icono de ayuda del control
    <System.ComponentModel.Description(" Texto que se mostrara en la ayuda emergente " & _
        "La ayuda emergente se muestra solo sobre el Icono de ayuda del control"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZBotonBorrarContenidoTextoEmergente() As String
        Get
            ' Same fallback rule as the help text: an empty or whitespace tip, or any design-mode
            ' read, gives the default clear-button text.
            Dim textoTooltip As String = ZGetToolTip(PictureBoxBorrarContenido)
            If String.IsNullOrWhiteSpace(textoTooltip) = True Then
                textoTooltip = _TEXTO_TOOLTIP_BORRAR_CONTENIDO
            End If
            Return textoTooltip
        End Get
        Set(ByVal value As String)
            ZSetToolTip(PictureBoxBorrarContenido, value)
        End Set
    End Property
    Private Sub ResetZBotonBorrarContenidoTextoEmergente()
        ZBotonBorrarContenidoTextoEmergente = _TEXTO_TOOLTIP_BORRAR_CONTENIDO
    End Sub

    Private Function ShouldSerializeZBotonBorrarContenidoTextoEmergente() As Boolean
        If ZBotonBorrarContenidoTextoEmergente = _TEXTO_TOOLTIP_BORRAR_CONTENIDO Then
            Return False
        End If
        Return True
    End Function


    ' ayudas emergente
    ' http://msdn.microsoft.com/en-us/library/system.windows.forms.tooltip.aspx

    Private _toolTipDelControl As System.Windows.Forms.ToolTip = Nothing

    ''' <summary>
    ''' Hovering the help or clear button is one trigger that creates the shared _toolTipDelControl,
    ''' which is built at most once and never in design mode.
    ''' </summary>
    Private Sub PictureBoxMostrarAyuda_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxMostrarAyuda.MouseEnter, PictureBoxBorrarContenido.MouseEnter
        CreateToolTip()
    End Sub

    ''' <summary>
    ''' The field is assigned before the two tooltip getters are read, so ZGetToolTip sees a
    ''' non-null ToolTip and does not call back here; since no tip is set yet, those getters return
    ''' their default texts, which become the initial tips.
    ''' </summary>
    Private Sub CreateToolTip()
        ' solo entra al crear una vez la ayuda emergente
        ' quitando de los extremos el caso de no existir
        If Me.DesignMode = False Then
            ' Guards the one-time creation; later calls leave texts already set through
            ' ZSetToolTip untouched.
            If _toolTipDelControl Is Nothing Then

                ' create the ToolTip and associate with the Form container
                _toolTipDelControl = New System.Windows.Forms.ToolTip

                _toolTipDelControl.IsBalloon = False

                ' A single value of 1000 ms from which the ToolTip derives its initial, reshow and
                ' auto-pop delays.
                _toolTipDelControl.AutomaticDelay = 1000

                _toolTipDelControl.SetToolTip(Me.PictureBoxBorrarContenido, ZBotonBorrarContenidoTextoEmergente)
                _toolTipDelControl.SetToolTip(Me.PictureBoxMostrarAyuda, ZBotonAyudaTextoEmergente)
                ' The open button gets fixed text here, and the save button gets no tip from this
                ' ToolTip.
                _toolTipDelControl.SetToolTip(Me.PictureBoxOpenFichero, _TEXTO_TOOLTIP_OPEN_FICHERO)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string in design mode or for a null control; otherwise it creates the
    ''' ToolTip if needed and returns the text registered for that control.
    ''' </summary>
    Private Function ZGetToolTip(unControl As System.Windows.Forms.Control) As String
        Dim texto As String = String.Empty

        ' solo entra al crear una vez la ayuda emergente
        ' quitando de los extremos el caso de no existir
        If Me.DesignMode = False AndAlso unControl IsNot Nothing Then

            ' Si no existia la instancia de ayuda emergente entonces crearla
            If _toolTipDelControl Is Nothing Then
                CreateToolTip()
            End If
            ' Obtener la ayuda emergente
            texto = _toolTipDelControl.GetToolTip(unControl)
        End If

        Return texto
    End Function
    ''' <summary>
    ''' Null, empty or whitespace text is stored as an empty string, which the property getters read
    ''' back as their default; e.g. setting ZBotonAyudaTextoEmergente to three spaces makes it
    ''' return the default help text.
    ''' </summary>
    Private Sub ZSetToolTip(unControl As System.Windows.Forms.Control, texto As String)


        ' solo entra al crear una vez la ayuda emergente
        ' quitando de los extremos el caso de no existir
        If Me.DesignMode = False AndAlso unControl IsNot Nothing Then
            ' Si no existia la instancia de ayuda emergente entonces crearla
            If _toolTipDelControl Is Nothing Then
                ' Creation first registers the default tips, and the SetToolTip call below then
                ' replaces the one for this control.
                CreateToolTip()
            End If

            ' Control de texto
            If String.IsNullOrWhiteSpace(texto) = True Then
                texto = String.Empty
            End If

            ' Fijar la ayuda emergente
            _toolTipDelControl.SetToolTip(unControl, texto)
        End If

    End Sub

    ''' <summary>
    ''' Empties only the text box content and leaves the error state as the text box leaves it; the
    ''' clear button also calls ZSetErrorClear.
    ''' </summary>
    Public Sub ZClear()
        TextBoxEntrada.ZClear()
    End Sub


    Public Function ZIsEmpry() As Boolean
        Return TextBoxEntrada.ZIsEmpry()
    End Function

    ' Obtiene o establece el texto del control
    <System.ComponentModel.Description("Obtiene o establece el texto del control"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZText() As String
        Get
            Return TextBoxEntrada.Text
        End Get
        Set(ByVal value As String)
            TextBoxEntrada.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Text and ZText both map straight to the inner text box, so the user control holds no text of
    ''' its own.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return ZText
        End Get
        Set(ByVal value As String)
            ZText = value
        End Set
    End Property


    ' Añadir texto y hace que el foco valla al final para poder ver el último mensaje
    Public Sub ZAppendText(cadena As String)
        ' A null or empty string is ignored here, while ZAppendTextAppendCrLf passes any value,
        ' null included, to the text box.
        If String.IsNullOrEmpty(cadena) = False Then
            TextBoxEntrada.ZAppendText(cadena)
        End If
    End Sub
    Public Sub ZAppendTextAppendCrLf(cadena As String)
        TextBoxEntrada.ZAppendTextAppendCrLf(cadena)
    End Sub

    ' Si es Read only no modifica el contido texto, ni tampoco el formato
    ' es decir puede tener disferentes colores y deferente fonts los caracteres del mismo control
    ' eso si quieres resaltar el texto utilizar el color de fondo

    <System.ComponentModel.Category("Propiedades"), _
     System.ComponentModel.Description("El cuadro de texto se muestra como solo lectura (o no)")>
    Public Property ZTextBoxReadOnly As Boolean
        Get
            Return TextBoxEntrada.ReadOnly
        End Get
        Set(value As Boolean)

            ' The text box is invalidated only on a real change, so it repaints with the new
            ' read-only look.
            If TextBoxEntrada.ReadOnly <> value Then
                TextBoxEntrada.ReadOnly = value
                TextBoxEntrada.Invalidate()
            End If
        End Set
    End Property

    ' Cambiar el color de fondo del Texto
    <System.ComponentModel.Description("Cambiar el color de fondo del Texto"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZTextBoxBackColor() As System.Drawing.Color
        Get
            Return TextBoxEntrada.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            If TextBoxEntrada.BackColor <> value Then
                TextBoxEntrada.BackColor = value
                TextBoxEntrada.Invalidate()
            End If
        End Set
    End Property

    ' Cambiar el color del Texto
    <System.ComponentModel.Description("Cambiar el color del Texto"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Overloads Property ZTextBoxForeColor() As System.Drawing.Color
        Get
            Return TextBoxEntrada.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' There is no change check here: every assignment refreshes the whole control and its
            ' children at once.
            TextBoxEntrada.ForeColor = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Resets to _TEXTO_FORECOLOR, the system window-text colour.
    ''' </summary>
    Private Sub ResetZTextBoxForeColor()
        ZTextBoxForeColor = _TEXTO_FORECOLOR
    End Sub

    Private Function ShouldSerializeZTextBoxForeColor() As Boolean
        If ZTextBoxForeColor.Equals(_TEXTO_FORECOLOR) = True Then
            Return False
        End If
        Return True
    End Function

    ' Obtiene o establece el numero maximo de caracteres que el usuario puede escribir o pegar en el control de cuadro de texto
    <System.ComponentModel.Description("Obtiene o establece el numero maximo de caracteres que el usuario puede escribir o pegar en el control de cuadro de texto"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZTextBoxMaxLength() As Integer
        Get
            Return TextBoxEntrada.MaxLength
        End Get
        Set(ByVal value As Integer)
            ' Values below 1 are ignored and the previous limit stays, e.g. 0 or -5 leaves
            ' MaxLength unchanged.
            If value >= 1 Then
                TextBoxEntrada.MaxLength = value
            End If
        End Set
    End Property


    Public Overridable Overloads Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            ' The base value is set first, and the resulting Enabled is then copied into every
            ' direct child control.
            MyBase.Enabled = value

            Dim controlMas As System.Windows.Forms.Control
            For Each controlMas In Me.Controls
                controlMas.Enabled = Me.Enabled
            Next
        End Set
    End Property

    ' ERROR

    ' Qutar el error y limpiar el text provider
    Public Sub ZSetErrorClear()
        TextBoxEntrada.ZSetErrorClear()
    End Sub

    ' Error al dar valor al texto
    Public Sub ZSetError(mensajeError As String)
        TextBoxEntrada.ZSetError(mensajeError)
    End Sub

    ' Error al validar el control
    Public Function ZSetErrorIconoVisible() As Boolean
        Return TextBoxEntrada.ZSetErrorIconoVisible()
    End Function

    <System.ComponentModel.Description("Obtiene o establece un valor que indica si el control puede aceptar los datos que el usuario arrastra al mismo. "), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Overloads Property AllowDrop() As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            ' Drop is switched for the inner text box first and then for the user control; the
            ' getter reports only the base value.
            TextBoxEntrada.AllowDrop = value
            MyBase.AllowDrop = value
        End Set
    End Property

    ' Obtiene o establece un valor que indica si el control puede aceptar los datos que el usuario arrastra al mismo.
    <System.ComponentModel.Description("Obtiene o establece un valor que indica si el control puede aceptar los datos que el usuario arrastra al mismo. "), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZAllowDrop() As Boolean
        Get
            Return Me.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            Me.AllowDrop = value
        End Set
    End Property
    ''' <summary>
    ''' Always False, so the designer never writes ZAllowDrop; the value is persisted only through
    ''' AllowDrop, which this property mirrors.
    ''' </summary>
    Private Function ShouldSerializeZAllowDrop() As Boolean
        Return False
    End Function

    <System.ComponentModel.Description(" Obtiene o establece un valor que indica si el control hace que se realice " & _
        " una validación de todos los controles que requieren validación cuando reciben el foco."), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property CausesValidation() As Boolean
        Get
            ' Both accessors touch only the inner text box; the user control's own base
            ' CausesValidation is neither read nor changed here.
            Return TextBoxEntrada.CausesValidation
        End Get
        Set(ByVal value As Boolean)
            TextBoxEntrada.CausesValidation = value
        End Set
    End Property

    ' Obtiene o establece un valor que indica si el control hace que se realice 
    ' una validación de todos los controles que requieren validación cuando reciben el foco.
    <System.ComponentModel.Description(" Obtiene o establece un valor que indica si el control hace que se realice " & _
        " una validación de todos los controles que requieren validación cuando reciben el foco."), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZCausesValidation() As Boolean
        Get
            ' Goes through CausesValidation, so it too reaches only the text box.
            Return CausesValidation
        End Get
        Set(ByVal value As Boolean)
            CausesValidation = value
        End Set
    End Property
    Private Function ShouldSerializeZCausesValidation() As Boolean
        ' Always False, so only CausesValidation is written by the designer.
        Return False
    End Function

    <System.ComponentModel.Description("Valor que indica si se tocan sonidos cuando hay un error o no"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZAvisarConSonidos() As Boolean
        Get
            Return TextBoxEntrada.ZAvisarConSonidos
        End Get
        Set(ByVal value As Boolean)
            TextBoxEntrada.ZAvisarConSonidos = value
        End Set
    End Property

    <System.ComponentModel.Description(" ¿El control puede tener un valor vacio? si/no (¿Se permite que el control" &
    " tenga valores vacios?) La propiedad [CausesValidation = False] desactiva todas las validaciones" &
    " La propiedad [CausesValidation = True] activa las validaciones." &
    " Si no se permiten valores vacios, entonces se activara un mensaje de error" &
    " Valor por defecto = True-> puede tener valores vacios"),
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZValoresVaciosPermitidos As Boolean
        Get
            Return TextBoxEntrada.ZValoresVaciosPermitidos
        End Get
        Set(value As Boolean)
            TextBoxEntrada.ZValoresVaciosPermitidos = value
        End Set
    End Property


    ' Es publico solo para enviar la senial desde la clase llamada
    Public Sub ATextboxUnaLinea_ExcuchadorValidated(sender As Object, e As EventArgs) Handles MyBase.Validated
        ' Runs on the user control's own Validated event and goes through the IValidarControl
        ' member, so validation with correction and message happens each time this control is
        ' validated.
        ZValidarExcuchadorEventoValidated()
    End Sub

    ''' <summary>
    ''' This entry point picks the correcting variant, not ZValidarMasMensaje.
    ''' </summary>
    Private Function ZValidarExcuchadorEventoValidated() As Boolean Implements IValidarControl.ZValidarExcuchadorEventoValidated
        Return ZValidarYCorregirMasMensaje()
    End Function


    ''' <summary>
    ''' Obtiene un valor que indica si el control tiene un valor que prosesable
    ''' </summary>
    Public Function ZIsValid() As Boolean Implements IValidarControl.ZIsValid
        Return TextBoxEntrada.ZIsValid()
    End Function

    ''' <summary>
    ''' Valida el texto del control
    ''' </summary>
    ''' <returns></returns>
    Public Function ZValidarMasMensaje() As Boolean Implements IValidarControl.ZValidarMasMensaje
        Return TextBoxEntrada.ZValidarMasMensaje()
    End Function

    ''' <summary>
    ''' Valida el texto del control y lo modifica si es necesario con los valores de ZCorregidoText
    ''' </summary>
    ''' <returns></returns>
    Public Function ZValidarYCorregirMasMensaje() As Boolean Implements IValidarControl.ZValidarYCorregirMasMensaje
        Return TextBoxEntrada.ZValidarYCorregirMasMensaje()
    End Function

    ' Retorna un valor que indica el tipo de cuadro de dialogo [OpenFileDialog/SaveFileDialog] que usará el control.
    <System.ComponentModel.Description("Obtiene o establece el tipo de cuadro de dialogo [OpenFileDialog/SaveFileDialog] que usará el control."), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZOperacionFileDialog() As EFileDialog
        Get
            Return _operacionFileDialog
        End Get
        Set(ByVal value As EFileDialog)
            ' Only a real change runs the layout that swaps the visible open/save button.
            If value <> _operacionFileDialog Then
                _operacionFileDialog = value

                ZReDibujarControles()
            End If
        End Set
    End Property

    Private Sub ResetZOperacionFileDialog()
        ' The default browse mode is OpenFileDialog.
        ZOperacionFileDialog = OPERACION_FILE_DIALOG_DEFECTO
    End Sub
    Private Function ShouldSerializeZOperacionFileDialog() As Boolean
        If ZOperacionFileDialog.Equals(OPERACION_FILE_DIALOG_DEFECTO) = True Then
            Return False
        End If
        Return True
    End Function

    'Obtiene o establece un valor que indica si el control cambia automáticamente de tamaño para mostrar todo su contenido.
    <System.ComponentModel.Description("Obtiene o establece un valor que indica si el control cambia automáticamente de tamaño para mostrar todo su contenido."), _
         System.ComponentModel.Category("Z_DelControl")>
    Public Property ZLabelTituloAutoSize() As Boolean
        Get
            Return LabelTitulo.AutoSize
        End Get
        Set(ByVal value As Boolean)
            ' This setter does not call ZReDibujarControles; the title's new height is used at the
            ' next layout pass, such as on Paint or Resize.
            LabelTitulo.AutoSize = value
        End Set
    End Property

    Private Sub ResetZLabelTituloAutoSize()
        ZLabelTituloAutoSize = LABEL_TITULO_AUTOSIZE
    End Sub

    Private Function ShouldSerializeZLabelTituloAutoSize() As Boolean
        If ZLabelTituloAutoSize.Equals(LABEL_TITULO_AUTOSIZE) = True Then
            Return False
        End If
        Return True
    End Function
    ' El titulo del control, esta visible o no
    <System.ComponentModel.Description("El titulo del control, esta visible o no"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZLabelTituloVisible() As Boolean
        Get
            Return LabelTitulo.Visible
        End Get
        Set(ByVal value As Boolean)
            If LabelTitulo.Visible <> value Then
                LabelTitulo.Visible = value
                ZReDibujarControles()
            End If
        End Set
    End Property
    Private Sub ResetZLabelTituloVisible()
        ZLabelTituloVisible = LABEL_TITULO_VISIBLE
    End Sub

    Private Function ShouldSerializeZLabelTituloVisible() As Boolean
        If ZLabelTituloVisible.Equals(LABEL_TITULO_VISIBLE) = True Then
            Return False
        End If
        Return True
    End Function

    ' Texto que se mostrara en el titulo del control
    <System.ComponentModel.Description("Texto que se mostrara en el titulo del control"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Property ZLabelTituloTexto() As String
        Get
            Return LabelTitulo.Text
        End Get
        Set(ByVal value As String)
            ' No layout call here either; with AutoSize on, a change of the title's height is
            ' picked up at the next layout pass.
            LabelTitulo.Text = value
        End Set
    End Property

    Private Sub ResetZLabelTituloTexto()
        ZLabelTituloTexto = LABEL_TITULO_TEXTO
    End Sub
    Private Function ShouldSerializeZLabelTituloTexto() As Boolean
        If ZLabelTituloTexto = LABEL_TITULO_TEXTO Then
            Return False
        End If
        Return True
    End Function
    ' Cambiar el color de fondo del Titulo de esta control
    <System.ComponentModel.Description("Cambiar el color de fondo del  Titulo de esta control"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Shadows Property ZLabelTituloBackColor() As System.Drawing.Color
        Get
            Return LabelTitulo.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            LabelTitulo.BackColor = value
        End Set
    End Property
    Private Sub ResetZLabelTituloBackColor()
        ZLabelTituloBackColor = TITULO_BACKCOLOR
    End Sub
    Private Function ShouldSerializeZLabelTituloBackColor() As Boolean
        If ZLabelTituloBackColor.Equals(TITULO_BACKCOLOR) = True Then
            Return False
        End If
        Return True
    End Function

    ' Cambiar el color del Titulo de esta control
    <System.ComponentModel.Description("Cambiar el color del Titulo de esta control"), _
     System.ComponentModel.Category("Z_DelControl")>
    Public Shadows Property ZLabelTituloForeColor() As System.Drawing.Color
        Get
            Return LabelTitulo.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            LabelTitulo.ForeColor = value
        End Set
    End Property

    Private Sub ResetZLabelTituloForeColor()
        ZLabelTituloForeColor = TITULO_FORECOLOR
    End Sub
    Private Function ShouldSerializeZLabelTituloForeColor() As Boolean
        If ZLabelTituloForeColor.Equals(TITULO_FORECOLOR) = True Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Colour defaults are fields rather than Const because a Color structure cannot be a Visual
    ''' Basic constant; this one feeds the Reset and ShouldSerialize methods of ZTextBoxForeColor.
    ''' </summary>
    Private _TEXTO_FORECOLOR As System.Drawing.Color = System.Drawing.SystemColors.WindowText
    Private Const OPERACION_FILE_DIALOG_DEFECTO As EFileDialog = EFileDialog.OpenFileDialog
    ''' <summary>
    ''' Backing field of ZOperacionFileDialog; AccionButtonExpandir reads it directly.
    ''' </summary>
    Private _operacionFileDialog As EFileDialog = OPERACION_FILE_DIALOG_DEFECTO


    ''' <summary>
    ''' Title defaults for auto-size, visibility and text, compared by the title properties'
    ''' ShouldSerialize methods and restored by their Reset methods.
    ''' </summary>
    Private Const LABEL_TITULO_AUTOSIZE As Boolean = True
    Private Const LABEL_TITULO_VISIBLE As Boolean = True
    Private Const LABEL_TITULO_TEXTO As String = "Nombre de fichero"

    ''' <summary>
    ''' Fields, not Const, for the same Color reason; they are the Reset and ShouldSerialize
    ''' defaults of the title colours.
    ''' </summary>
    Private TITULO_BACKCOLOR As System.Drawing.Color = System.Drawing.SystemColors.Window
    Private TITULO_FORECOLOR As System.Drawing.Color = System.Drawing.SystemColors.WindowText



    ''' <summary>
    ''' The open and save buttons share one action, because the dialog kind comes from
    ''' _operacionFileDialog and not from which button was clicked.
    ''' </summary>
    Private Sub PictureBoxOpenFichero_Click(sender As Object, e As EventArgs) Handles PictureBoxOpenFichero.Click
        AccionButtonExpandir()
    End Sub

    Private Sub PictureBoxSaveFichero_Click(sender As Object, e As EventArgs) Handles PictureBoxSaveFichero.Click
        AccionButtonExpandir()
    End Sub

    ''' <summary>
    ''' The dialog starts with the current text as its file name and writes the chosen path back
    ''' through ZText only on OK; the Using block disposes the dialog either way.
    ''' </summary>
    Private Sub AccionButtonExpandir()

        Select Case _operacionFileDialog
            Case EFileDialog.OpenFileDialog

                Using openFileDialog_ As New System.Windows.Forms.OpenFileDialog()

                    With openFileDialog_
                        .FileName = ZText
                        Dim clickOk As System.Windows.Forms.DialogResult = .ShowDialog()
                        If clickOk = System.Windows.Forms.DialogResult.OK Then
                            ZText = .FileName
                        End If
                    End With

                End Using

            Case EFileDialog.SaveFileDialog

                Using saveFileDialog_ As New System.Windows.Forms.SaveFileDialog()
                    With saveFileDialog_
                        .FileName = ZText
                        Dim clickOk As System.Windows.Forms.DialogResult = .ShowDialog()
                        If clickOk = System.Windows.Forms.DialogResult.OK Then
                            ZText = .FileName
                        End If
                    End With
                End Using

            Case Else
                Throw New System.ComponentModel.InvalidEnumArgumentException( _
                      "¡¡¡ OJITO !!!" & _
                      "Este error (normalmente) se produce porque se a modificado la enumeración y no se ha  modificado los valores en la función que la utiliza", _
                      Convert.ToInt32(_operacionFileDialog), Me._operacionFileDialog.GetType() _
                      )

        End Select

        ' Runs after either dialog closes, Cancel included, so the current text is checked again
        ' even when nothing changed.
        ZValidarMasMensaje()

    End Sub


    ''' <summary>
    ''' Text for a separate ToolTip instance, _tooltipIconoExpandir, which ButtonExpandir_MouseEnter
    ''' attaches to the open button.
    ''' </summary>
    Private _TEXTO_AYUDA_EMERGENTE_BOTON_EXPANDIR As String = " Examinar el disco para localizar un fichero"

    Private _tooltipIconoExpandir As System.Windows.Forms.ToolTip = Nothing

    ''' <summary>
    ''' Built once, outside design mode, on the first hover of the open button, independently of
    ''' _toolTipDelControl, which may also hold a tip for the same button once it has been created.
    ''' </summary>
    Private Sub ButtonExpandir_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxOpenFichero.MouseEnter
        ' solo entra al crear una vez la ayuda emergente
        If Me.DesignMode = False Then
            If _tooltipIconoExpandir Is Nothing Then

                ' create the ToolTip and associate with the Form container
                _tooltipIconoExpandir = New System.Windows.Forms.ToolTip

                _tooltipIconoExpandir.IsBalloon = False

                _tooltipIconoExpandir.AutomaticDelay = 1000

                _tooltipIconoExpandir.SetToolTip(Me.PictureBoxOpenFichero, _TEXTO_AYUDA_EMERGENTE_BOTON_EXPANDIR)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Each edit menu item hands its action to the matching method of the text box.
    ''' </summary>
    Private Sub DeshacerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeshacerToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionDeshacer()
    End Sub
    Private Sub CortarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CortarToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionCortar()
    End Sub
    Private Sub PegarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PegarToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionPegar()
    End Sub
    Private Sub BorrarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarTodoToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionBorrarTodo()
    End Sub

    Private Sub SeleccionarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarTodoToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionSeleccionarTodo()
    End Sub
    Private Sub CopiarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiarTodoToolStripMenuItem.Click
        TextBoxEntrada.ZMenuEdicionCopiar()
    End Sub

    ''' <summary>
    ''' The check and create items treat the current text as a path and report the outcome through
    ''' ZSetError.
    ''' </summary>
    Private Sub ComprobarLaExistenciaDeDirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprobarLaExistenciaDeDirToolStripMenuItem.Click
        AccionMensajeExisteElDirectorioSiNo()
    End Sub
    Private Sub CrearElDirectorioSiNoExisteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrearElDirectorioSiNoExisteToolStripMenuItem.Click
        AccionCrearElDirectorioSiNoExiste()
    End Sub

    Private Sub ComprobarLaExistenciaDelFicheroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprobarLaExistenciaDelFicheroToolStripMenuItem.Click
        AccionComprobarLaExistenciaDelFichero()
    End Sub

    Private Sub AyudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AyudaToolStripMenuItem.Click
        AccionMostrarAyuda()
    End Sub


    ''' <summary>
    ''' mensajeError starts empty and is passed to the helper together with ZText; whatever it holds
    ''' afterwards goes to ZSetError, which is called whether or not the directory was found.
    ''' </summary>
    Private Sub AccionMensajeExisteElDirectorioSiNo()
        Dim mensajeError As String = String.Empty

        UtilDirectoryInfoHelper.Existe( _
            ZText, mensajeError)

        ' Si hay error
        ZSetError(mensajeError)
    End Sub
    ''' <summary>
    ''' Same pattern as the existence check: ZSetError receives the helper's message after the
    ''' attempt to create the directory named by ZText.
    ''' </summary>
    Private Sub AccionCrearElDirectorioSiNoExiste()
        Dim mensajeError As String = String.Empty

        UtilDirectoryInfoHelper.CreateSiNoExiste( _
            ZText, mensajeError)

        ' Si hay error
        ZSetError(mensajeError)
    End Sub

    ''' <summary>
    ''' Same pattern for a file: the helper checks ZText as a file path, and its message is then
    ''' passed to ZSetError.
    ''' </summary>
    Private Sub AccionComprobarLaExistenciaDelFichero()
        Dim mensajeError As String = String.Empty

        UtilFileInfoHelper.[Existe]( _
            ZText, mensajeError)

        ' Si hay error
        ZSetError(mensajeError)
    End Sub

    ' Muestra un mensaje con el boton de ok
    ' icono:
    '   MessageBoxIcon.Exclamation
    '   System.Windows.Forms.MessageBoxIcon.Warning
    '   MessageBoxIcon.Information
    '   MessageBoxIcon.Asterisk
    Private Shared Sub AccionMessageBoxShow(texto As String, cabecera As String, icono As MessageBoxIcon)

        ' The box has only an OK button with the given caption and icon, and DefaultDesktopOnly
        ' shows it on the active desktop without an owner window.
        MessageBox.Show(texto, _
            cabecera, MessageBoxButtons.OK, icono, _
            MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

    End Sub


    ''' <summary>
    ''' unFileInfo starts as Nothing, so the caller gets Nothing unless TryParse assigns it. The
    ''' result of TryParse itself is not checked.
    ''' </summary>
    Public Function ZToFileInfo() As System.IO.FileInfo

        Dim unFileInfo As System.IO.FileInfo = Nothing
        UtilFileInfoHelper.TryParse(Me.ZText, unFileInfo)

        Return unFileInfo
    End Function


    Public Sub ZFromFileInfo(value As System.IO.FileInfo)
        ' The FullName is written through Text, which passes via ZText to the inner text box; a
        ' null value fails with NullReferenceException when FullName is read.
        Me.Text = value.FullName

        ' Intentar no llamar directamente al la textboxs para que se llame a todas las validaciones del control
    End Sub


End Class
