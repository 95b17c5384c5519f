' Wraps a single-line text box, TextBoxEntrada, with two square picture-box buttons on its right:
' one shows help text in a message box, the other clears the text and its error.
' ZReDibujarControles lays the parts out. Paint, resize, button visibility and error-provider
' changes call it, and it first forces the control's height to match the inner box. Text, colours,
' limits, validation and error state pass straight through to the inner box, whose TextChanged and
' ErrorProviderChanged are re-raised here. One ToolTip for both buttons is created lazily outside
' design mode, and Reset/ShouldSerialize pairs tell the designer which properties differ from
' their defaults.
Imports System.ComponentModel

Public Class UCTextboxUnaLinea
    Implements IValidarControl

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' CONSTANTES PRIVADAS
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Const _TEXTO_TOOLTIP_AYUDA_EMERGENTE = "No hay ayuda (de momento)"
    ''' <summary>
    ''' Each text is what its button's tooltip property returns when the tooltip is blank, what its
    ''' Reset restores and what its ShouldSerialize compares against.
    ''' </summary>
    Const _TEXTO_TOOLTIP_BORRAR_CONTENIDO = "Borrar el contenido del cuadro de texto"
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' EVENTOS PUBLICOS DEL CONTROL
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Z_DelControl")>
    <Description(" Evento que se dispara cuando cambia el valor del texto")>
    Public Event TextChanged As EventHandler(Of EventArgs)
    ''' <summary>
    ''' Re-raises with the sender it was given; from the handler below that sender is the inner text
    ''' box, not this control.
    ''' </summary>
    Protected Sub DispararEventoTextChanged(sender As Object,
                                            e As EventArgs)
        RaiseEvent TextChanged(sender, e)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' EVENTOS PRIVADOS DEL CONTROL
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub TextBoxEntrada_TextChanged(sender As Object,
                                           e As EventArgs) _
                                           Handles TextBoxEntrada.TextChanged
        ' Every TextChanged of the inner box reaches subscribers of this control's TextChanged.
        DispararEventoTextChanged(sender, e)
    End Sub


    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' EVENTOS PUBLICOS DEL CONTROL
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Z_DelControl")>
    <Description(" Evento que se dispara cuando cambia el valor del ErrorProvider")>
    Public Event ErrorProviderChanged As EventHandler(Of EventArgs)
    ''' <summary>
    ''' As with DispararEventoTextChanged, the sender passed on is the inner text box.
    ''' </summary>
    Protected Sub DispararEventoErrorProviderChanged(sender As Object,
                                                     e As EventArgs)
        RaiseEvent ErrorProviderChanged(sender, e)
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' EVENTOS PRIVADOS DEL CONTROL
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub TextBoxEntrada_ErrorProviderChanged(sender As Object, e As EventArgs) _
                                                    Handles TextBoxEntrada.ErrorProviderChanged
        ' Layout runs before listeners hear of the change, so the slot reserved for the error icon
        ' already matches the new error state.
        ZReDibujarControles()
        DispararEventoErrorProviderChanged(sender, e)
    End Sub

    Private Sub UserControl_Paint(sender As Object,
                                  e As System.Windows.Forms.PaintEventArgs) _
                                  Handles MyBase.Paint
        ' Each paint re-runs the layout; when the height had to be corrected, the resize this
        ' causes runs it again through the Resize handler.
        ZReDibujarControles()
    End Sub
    Private Sub UserControl_Resize(sender As Object,
                                   e As EventArgs) _
                                   Handles Me.Resize
        ' Re-lays out after any size change, including the height correction made inside
        ' ZReDibujarControles itself.
        ZReDibujarControles()
    End Sub
    Public Overloads Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(value As Font)
            ' Location and size are saved first because applying a font to the children may change
            ' this control's bounds; both are put back afterwards.
            Dim posicionControl As Point = Me.Location
            Dim tamañoControl = Me.Size
            MyBase.Font = value
            ' Each child gets the new font; Font here reads back MyBase.Font through the getter
            ' above.
            For Each controlMas In Me.Controls
                DirectCast(controlMas, Control).Font = Font
            Next
            ' In the designer, widening then narrowing by one pixel raises Resize twice, which
            ' re-runs the layout for the new text box height.
            If Me.DesignMode Then
                Me.Width = Me.Width + 1
                Me.Width = Me.Width - 1
            End If
            Me.Location = posicionControl
            ' A zero size is not restored, so an unsized control keeps whatever size the font
            ' change left it.
            If tamañoControl <> New Size(0, 0) Then
                Me.Size = tamañoControl
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fixes the control's height to the inner box's height and right-aligns the visible buttons as
    ''' squares, handing the text box the remaining width.
    ''' </summary>
    Private Sub ZReDibujarControles()
        Dim alturaIcono = TextBoxEntrada.Height
        ' When the height differs, only the height is corrected and the method returns; the Resize
        ' this raises calls it again, and that pass finds the height equal and places the parts.
        If Me.ClientRectangle.Height <> alturaIcono Then
            Me.SetClientSizeCore(Me.ClientRectangle.Width, alturaIcono)
            Exit Sub
        End If
        Dim anchoAdmitidoPorBotones = TextBoxEntrada.Height
        ' The button side equals the text box height, capped at 24: a 20-pixel box gives 20x20
        ' buttons, a 30-pixel box gives 24x24.
        If anchoAdmitidoPorBotones > 24 Then anchoAdmitidoPorBotones = 24
        Dim contadorControlVisibles = 0
        Dim valorX As Int32 = 0
        ' Right-edge cursor: it starts at the full width and moves left one button per visible
        ' button, so help sits rightmost and the clear button to its left.
        Dim valorClientRectangle As Int32 = Me.ClientRectangle.Width
        Dim ValorY As Int32 = 0
        If Me.PictureBoxMostrarAyuda.Visible = True Then
            contadorControlVisibles += 1
            valorClientRectangle -= anchoAdmitidoPorBotones
            PictureBoxMostrarAyuda.SetBounds(valorClientRectangle, ValorY, anchoAdmitidoPorBotones, anchoAdmitidoPorBotones)
        End If
        If Me.PictureBoxBorrarContenido.Visible = True Then
            contadorControlVisibles += 1
            valorClientRectangle -= anchoAdmitidoPorBotones
            PictureBoxBorrarContenido.SetBounds(valorClientRectangle, ValorY, anchoAdmitidoPorBotones, anchoAdmitidoPorBotones)
        End If
        ' A visible error icon takes one button-width slot from the text box, but nothing is
        ' placed in it; the gap lies between the text box and the buttons.
        If Me.ZSetErrorIconoVisible Then
            contadorControlVisibles += 1
        End If

        ' Example: width 200, height 20, both buttons and the error icon visible gives three
        ' slots, so help is at x=180, clear at x=160, the text box is 140 wide and the gap runs
        ' from 140 to 160.
        TextBoxEntrada.SetBounds(0, ValorY, Me.ClientRectangle.Width - (anchoAdmitidoPorBotones * contadorControlVisibles), Me.ClientRectangle.Height)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton ayuda (Picture)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PictureBoxMostrarAyuda_Click(sender As Object,
                                             e As EventArgs) _
                                             Handles PictureBoxMostrarAyuda.Click
        AccionMostrarAyuda()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub AccionMostrarAyuda()
        Dim accionAyuda = DialogResult.None
        ' The help text is the tooltip text, or the no-help constant when that tooltip is blank or
        ' the control is in design mode.
        Dim mensajeAviso = ZBotonAyudaTextoEmergente
        accionAyuda = MessageBox.Show(mensajeAviso,
                                      "Ayuda",
                                      MessageBoxButtons.OK,
                                      MessageBoxIcon.Asterisk,
                                      MessageBoxDefaultButton.Button1,
                                      MessageBoxOptions.DefaultDesktopOnly)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton ayuda (Picture) Visible
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Const _BOTON_AYUDA_VISIBLE As Boolean = True
    ''' <summary>
    ''' Backed only by the picture box's Visible, which in WinForms reads False while this control
    ''' itself is hidden; the setter re-lays out only on an actual change.
    ''' </summary>
    <Category("Z_DelControl")>
    <Description("El boton de ayuda esta visible o no")>
    Public Property ZBotonAyudaVisible As Boolean
        Get
            Return PictureBoxMostrarAyuda.Visible
        End Get
        Set(value As Boolean)
            If PictureBoxMostrarAyuda.Visible <> value Then
                PictureBoxMostrarAyuda.Visible = value
                ZReDibujarControles()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The designer finds Reset and ShouldSerialize by name; nothing is written while the value
    ''' equals the default True.
    ''' </summary>
    Private Sub ResetZBotonAyudaVisible()
        ZBotonAyudaVisible = _BOTON_AYUDA_VISIBLE
    End Sub
    Private Function ShouldSerializeZBotonAyudaVisible() As Boolean
        If ZBotonAyudaVisible.Equals(_BOTON_AYUDA_VISIBLE) Then
            Return False
        End If
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton ayuda (Picture) ToolTipContent
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Z_DelControl")>
    <Description(" Texto que se mostrara en la ayuda emergente " +
                 "La ayuda emergente se muestra solo sobre el Icono de ayuda del control")>
    Public Property ZBotonAyudaTextoEmergente() As String
        Get
            ' ZGetToolTip returns empty in design mode, so there the getter always yields the
            ' default text.
            Dim ret = ZGetToolTip(PictureBoxMostrarAyuda)
            If String.IsNullOrWhiteSpace(ret) Then
                ret = _TEXTO_TOOLTIP_AYUDA_EMERGENTE
            End If
            Return ret
        End Get
        Set(value As String)
            ' Blank text is stored as empty and then reads back as the default; in design mode
            ' nothing is stored.
            ZSetToolTip(PictureBoxMostrarAyuda, value)
        End Set
    End Property
    Private Sub ResetZBotonAyudaTextoEmergente()
        ZBotonAyudaTextoEmergente = _TEXTO_TOOLTIP_AYUDA_EMERGENTE
    End Sub
    Private Function ShouldSerializeZBotonAyudaTextoEmergente() As Boolean
        ' Because blank text reads back as the default, a blank value is not serialized either.
        If ZBotonAyudaTextoEmergente = _TEXTO_TOOLTIP_AYUDA_EMERGENTE Then
            Return False
        End If
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton borrar el contenido
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PictureBoxBorrar_Click(sender As Object,
                                       e As EventArgs) _
                                       Handles PictureBoxBorrarContenido.Click
        ZClear()
        TextBoxEntrada.ZSetErrorClear()
    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton borrar contenido Visible
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Const _BOTON_BORRAR_CONTENIDO_VISIBLE As Boolean = True
    <Category("Z_DelControl")>
    <Description("El boton Borrar cuadro de texto esta visible o no")>
    Public Property ZBotonBorrarContenidoVisible As Boolean
        Get
            Return PictureBoxBorrarContenido.Visible
        End Get
        Set(value As Boolean)
            ' Same pattern as ZBotonAyudaVisible: layout is redone only when visibility really
            ' changes, which frees or takes one button slot.
            If PictureBoxBorrarContenido.Visible <> value Then
                PictureBoxBorrarContenido.Visible = value
                ZReDibujarControles()
            End If
        End Set
    End Property
    Private Sub ResetZBotonBorrarContenidoVisible()
        ZBotonBorrarContenidoVisible = _BOTON_BORRAR_CONTENIDO_VISIBLE
    End Sub
    ''' <summary>
    ''' Not serialized while the button keeps its default visibility of True.
    ''' </summary>
    Private Function ShouldSerializeZBotonBorrarContenidoVisible() As Boolean
        If ZBotonBorrarContenidoVisible.Equals(_BOTON_BORRAR_CONTENIDO_VISIBLE) Then
            Return False
        End If
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Boton borrar contenido ToolTipContent
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Z_DelControl")>
    <Description(" Texto que se mostrara en la ayuda emergente " +
                 "La ayuda emergente se muestra solo sobre el Icono de ayuda del control")>
    Public Property ZBotonBorrarContenidoTextoEmergente() As String
        Get
            ' Falls back to the clear-button constant when the tooltip is blank or the control is
            ' in design mode.
            Dim ret = ZGetToolTip(PictureBoxBorrarContenido)
            If String.IsNullOrWhiteSpace(ret) Then
                ret = _TEXTO_TOOLTIP_BORRAR_CONTENIDO
            End If
            Return ret
        End Get
        Set(value As String)
            ZSetToolTip(PictureBoxBorrarContenido, value)
        End Set
    End Property
    Private Sub ResetZBotonBorrarContenidoTextoEmergente()
        ZBotonBorrarContenidoTextoEmergente = _TEXTO_TOOLTIP_BORRAR_CONTENIDO
    End Sub
    Private Function ShouldSerializeZBotonBorrarContenidoTextoEmergente() As Boolean
        ' A blank tooltip reads back as the constant, so it counts as the default here.
        If ZBotonBorrarContenidoTextoEmergente = _TEXTO_TOOLTIP_BORRAR_CONTENIDO Then
            Return False
        End If
        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '  MouseEnter
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub PictureBoxMostrarAyuda_MouseEnter(sender As Object,
                                                  e As EventArgs) _
                                                  Handles PictureBoxMostrarAyuda.MouseEnter,
                                                          PictureBoxBorrarContenido.MouseEnter
        ' One handler serves both buttons; the first hover over either creates the shared tooltip,
        ' and later hovers change nothing.
        CreateToolTip()
    End Sub

    ''' <summary>
    ''' Shared by both buttons; stays Nothing in design mode and until the first hover or the first
    ''' tooltip read or write.
    ''' </summary>
    Private _toolTipDelControl As ToolTip = Nothing
    Private Sub CreateToolTip()
        If Me.DesignMode Then Exit Sub
        If _toolTipDelControl Is Nothing Then
            ' The field is assigned before the texts are read below, because reading them goes
            ' through ZGetToolTip, which would call CreateToolTip again while the field was still
            ' Nothing.
            _toolTipDelControl = New ToolTip
            _toolTipDelControl.IsBalloon = False
            ' AutomaticDelay 1000 sets the ToolTip's initial delay to 1 s, its display time to 10
            ' s and its reshow delay to 200 ms.
            _toolTipDelControl.AutomaticDelay = 1000
            ' No tooltip text is set yet, so each property reads an empty tooltip and falls back
            ' to its constant; both buttons start with the default texts.
            _toolTipDelControl.SetToolTip(PictureBoxBorrarContenido, ZBotonBorrarContenidoTextoEmergente)
            _toolTipDelControl.SetToolTip(PictureBoxMostrarAyuda, ZBotonAyudaTextoEmergente)
        End If
    End Sub
    ''' <summary>
    ''' Returns empty in design mode or for Nothing; otherwise it creates the shared tooltip if
    ''' needed and returns the text set for that control.
    ''' </summary>
    Private Function ZGetToolTip(ByVal unControl As Control) As String
        Dim _texto = String.Empty
        If Me.DesignMode Then Return _texto
        If unControl Is Nothing Then Return _texto
        If _toolTipDelControl Is Nothing Then
            CreateToolTip()
        End If
        _texto = _toolTipDelControl.GetToolTip(unControl)
        Return _texto
    End Function
    ''' <summary>
    ''' Does nothing in design mode or for Nothing; the tooltip is created first, so a text set
    ''' before any hover replaces the default that CreateToolTip assigns.
    ''' </summary>
    Private Sub ZSetToolTip(ByVal unControl As Control, texto As String)
        If Me.DesignMode Then Exit Sub
        If unControl Is Nothing Then Exit Sub
        If _toolTipDelControl Is Nothing Then
            CreateToolTip()
        End If
        ' Nothing and whitespace become empty, which the text properties then report as their
        ' default constants.
        If String.IsNullOrWhiteSpace(texto) Then
            texto = String.Empty
        End If
        _toolTipDelControl.SetToolTip(unControl, texto)
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Propiedades que deben encapsular (y personalizar la interfaz publica)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ZClear()
        ' Clears the inner box, then its error state through this control's own ZSetErrorClear.
        TextBoxEntrada.ZClear()
        ZSetErrorClear()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad de solo lectura
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public ReadOnly Property ZIsEmpry() As Boolean
        Get
            ' Read-only pass-through to the inner box.
            Return TextBoxEntrada.ZIsEmpry
        End Get
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad Text(obligatoria sobrecargar para su personalización)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Z_DelControl")>
    <Description("Obtiene o establece el texto del control")>
    Public Property ZText() As String
        Get
            ' ZText and the overridden Text both map onto the inner box's Text, so the
            ' UserControl's own Text is not set here.
            Return TextBoxEntrada.Text
        End Get
        Set(value As String)
            TextBoxEntrada.Text = value
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overrides Property Text As String
        Get
            Return ZText
        End Get
        Set(value As String)
            ZText = value
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ZAppendText(cadena As String)
        ' Nothing and empty strings are dropped before they reach the inner box.
        If String.IsNullOrEmpty(cadena) Then Exit Sub
        TextBoxEntrada.ZAppendText(cadena)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ZAppendTextAppendCrLf(cadena As String)
        ' Unlike ZAppendText there is no empty check here, so every argument reaches the inner
        ' box.
        TextBoxEntrada.ZAppendTextAppendCrLf(cadena)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad de ReadOnly o no
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Category("Propiedades")>
    <Description("El cuadro de texto se muestra como solo lectura (o no)")>
    Public Property ZTextBoxReadOnly As Boolean
        Get
            Return TextBoxEntrada.ReadOnly
        End Get
        Set(value As Boolean)
            ' Assigns and repaints the inner box only when the value changes.
            If TextBoxEntrada.ReadOnly <> value Then
                TextBoxEntrada.ReadOnly = value
                TextBoxEntrada.Invalidate()
            End If
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad BackColor
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Cambiar el color de fondo del Texto")>
    <Category("Z_DelControl")>
    Public Overloads Property ZTextBoxBackColor As Color
        Get
            Return TextBoxEntrada.BackColor
        End Get
        Set(value As Color)
            If TextBoxEntrada.BackColor <> value Then
                TextBoxEntrada.BackColor = value
                TextBoxEntrada.Invalidate()
            End If
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad ForeColor (color del texto)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Cambiar el color del Texto")>
    <Category("Z_DelControl")>
    Public Overloads Property ZTextBoxForeColor As Color
        Get
            Return TextBoxEntrada.ForeColor
        End Get
        Set(value As Color)
            ' Unlike the BackColor setter, this always assigns and refreshes the whole control,
            ' even for the same colour.
            TextBoxEntrada.ForeColor = value
            Me.Refresh()
        End Set
    End Property
    Private Sub ResetZTextBoxForeColor()
        ' Reset restores the system window-text colour held in _TEXTO_FORECOLOR.
        ZTextBoxForeColor = _TEXTO_FORECOLOR
    End Sub
    Private Function ShouldSerializeZTextBoxForeColor() As Boolean
        If ZTextBoxForeColor.Equals(_TEXTO_FORECOLOR) Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' An instance field rather than a Const because a Color structure cannot be a VB constant;
    ''' ShouldSerializeZTextBoxForeColor compares against it.
    ''' </summary>
    Private _TEXTO_FORECOLOR As Color = SystemColors.WindowText

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad MaxLength (tamaño maximo del cuadro de texto)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Obtiene o establece el numero maximo de caracteres " +
                 "que el usuario puede escribir o pegar " +
                 "en el control de cuadro de texto")>
    <Category("Z_DelControl")>
    Public Overloads Property ZTextBoxMaxLength As Integer
        Get
            Return TextBoxEntrada.MaxLength
        End Get
        Set(value As Integer)
            ' Values below 1 are ignored and the previous limit stays: setting 0 or -5 leaves
            ' MaxLength unchanged.
            If value >= 1 Then TextBoxEntrada.MaxLength = value
        End Set
    End Property

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Cuadro de texto (CONTENIDO, No incluye los botones)
    ' Propiedad PasswordChar (carácter utilizado para ocultar los caracteres escritos)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Obtiene o establece el carácter utilizado en " +
                 "caracteres de la máscara de una contraseña " +
                 "en un control de una línea de TextBox . ")>
    <Category("Z_DelControl")>
    Public Overloads Property ZTextBoxPasswordChar As Char
        Get
            Return TextBoxEntrada.PasswordChar
        End Get
        Set(value As Char)
            ' Change-only update, followed by a repaint of the inner box so the masked text
            ' redraws.
            If TextBoxEntrada.PasswordChar <> value Then
                TextBoxEntrada.PasswordChar = value
                TextBoxEntrada.Invalidate()
            End If
        End Set
    End Property


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Propiedad Enable en el control (habilita/deshabilita interacción)
    '   Todos los controles del UserControl (tambien)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overridable Shadows Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            ' If this changes the base value, EnabledChanged fires and its handler may run this
            ' setter again with the same value before the loop below.
            MyBase.Enabled = value
            For Each controlMas In Me.Controls
                ' Enabled reads MyBase.Enabled, which in WinForms is False while a parent is
                ' disabled, so the children copy the effective state.
                DirectCast(controlMas, Control).Enabled = Enabled
            Next
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Control_EnabledChanged(sender As Object,
                                       e As EventArgs) _
                                       Handles Me.EnabledChanged
        ' Catches changes made through the base property or by a parent. Assigning the same value
        ' does not raise EnabledChanged again, so this does not loop. A parent's disabling is not
        ' copied into this control's own value, or it would stay disabled once the parent is
        ' enabled again (as after a modal dialog under Mono).
        If Parent Is Nothing OrElse Parent.Enabled Then Enabled = MyBase.Enabled
    End Sub


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Interfaz Validar Control Traslado
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ATextboxUnaLinea_ExcuchadorValidated(sender As Object,
                                                    e As EventArgs) _
                                                    Handles Me.Validated
        ' Each Validated event runs the validate-and-correct path; the Boolean it returns is not
        ' used here.
        ZValidarExcuchadorEventoValidated()
    End Sub
    Private Function ZValidarExcuchadorEventoValidated() As Boolean _
                                                        Implements IValidarControl.ZValidarExcuchadorEventoValidated
        ' Through the interface, this member behaves the same as ZValidarYCorregirMasMensaje.
        Return ZValidarYCorregirMasMensaje()
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function ZIsValid() As Boolean Implements IValidarControl.ZIsValid
        ' This member and the next two forward to the inner box's members of the same name; this
        ' control keeps no validation state of its own.
        Return TextBoxEntrada.ZIsValid
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function ZValidarMasMensaje() As Boolean Implements IValidarControl.ZValidarMasMensaje
        Return TextBoxEntrada.ZValidarMasMensaje
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function ZValidarYCorregirMasMensaje() As Boolean Implements IValidarControl.ZValidarYCorregirMasMensaje
        Return TextBoxEntrada.ZValidarYCorregirMasMensaje
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ZSetErrorClear()
        TextBoxEntrada.ZSetErrorClear()
    End Sub
    Public Sub ZSetError(mensajeError As String)
        TextBoxEntrada.ZSetError(mensajeError)
    End Sub
    ''' <summary>
    ''' ZReDibujarControles uses this to decide whether to reserve a slot for the error icon.
    ''' </summary>
    Public Function ZSetErrorIconoVisible() As Boolean
        Return TextBoxEntrada.ZSetErrorIconoVisible
    End Function


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Propiedad AllowDrop para que muestre el sombreado automatico (cuando soltamos un archivo traslado)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Obtiene o establece un valor que indica si el control " +
                 "puede aceptar los datos que el usuario arrastra al mismo. ")>
    <Category("Z_DelControl")>
    Public Overloads Property AllowDrop As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(value As Boolean)
            ' Both the inner box and this control get the value, so drops are accepted over
            ' either; the getter reads only this control's value.
            TextBoxEntrada.AllowDrop = value
            MyBase.AllowDrop = value
        End Set
    End Property
    <Description("Obtiene o establece un valor que indica si el control " +
    "puede aceptar los datos que el usuario arrastra al mismo. ")>
    <Category("Z_DelControl")>
    Public Property ZAllowDrop As Boolean
        Get
            Return AllowDrop
        End Get
        Set(value As Boolean)
            AllowDrop = value
        End Set
    End Property
    ''' <summary>
    ''' ZAllowDrop is an alias of AllowDrop and is never written by the designer.
    ''' </summary>
    Private Function ShouldSerializeZAllowDrop() As Boolean
        Return False
    End Function


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Propiedad CausesValidation (validación del cuadro de texto)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description(" Obtiene o establece un valor que indica si el control " +
                 "hace que se realice  una validación de todos los controles " +
                 "que requieren validación cuando reciben el foco.")>
    <Category("Z_DelControl")>
    Public Overloads Property CausesValidation As Boolean
        Get
            ' Reads and writes only the inner box; this control's own CausesValidation is left as
            ' it was.
            Return TextBoxEntrada.CausesValidation
        End Get
        Set(value As Boolean)
            TextBoxEntrada.CausesValidation = value
        End Set
    End Property
    <Description(" Obtiene o establece un valor que indica si el control " +
                 "hace que se realice  una validación de todos los controles " +
                 "que requieren validación cuando reciben el foco.")>
    <Category("Z_DelControl")>
    Public Property ZCausesValidation As Boolean
        Get
            Return CausesValidation
        End Get
        Set(value As Boolean)
            CausesValidation = value
        End Set
    End Property
    ''' <summary>
    ''' ZCausesValidation is an alias of CausesValidation and is never written by the designer.
    ''' </summary>
    Private Function ShouldSerializeZCausesValidation() As Boolean
        Return False
    End Function


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Control se tocan sonidos cuando hay un error o no
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description("Valor que indica si se tocan sonidos cuando hay un error o no")>
    <Category("Z_DelControl")>
    Public Property ZAvisarConSonidos As Boolean
        Get
            ' Forwarded to the inner box; this control keeps no copy.
            Return TextBoxEntrada.ZAvisarConSonidos
        End Get
        Set(value As Boolean)
            TextBoxEntrada.ZAvisarConSonidos = value
        End Set
    End Property
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Control se permite volver vacio o no
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    <Description(" ¿El control puede tener un valor vacio? si/no " +
                 "(¿Se permite que el control tenga valores vacios?) " +
                 "La propiedad [CausesValidation = False] desactiva todas las validaciones " +
                 "La propiedad [CausesValidation = True] activa las validaciones. " +
                 "Si no se permiten valores vacios, entonces se activara un " +
                 "mensaje de error Valor por defecto = True-> puede tener valores vacios")>
    <Category("Z_DelControl")>
    Public Property ZValoresVaciosPermitidos As Boolean
        Get
            ' Forwarded to the inner box, which holds the value; this control keeps no copy.
            Return TextBoxEntrada.ZValoresVaciosPermitidos
        End Get
        Set(value As Boolean)
            TextBoxEntrada.ZValoresVaciosPermitidos = value
        End Set
    End Property
End Class
