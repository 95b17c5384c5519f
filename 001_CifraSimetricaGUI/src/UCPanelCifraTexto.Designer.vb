<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPanelCifraTexto
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If _objClaves IsNot Nothing AndAlso Not _objClaves.IsDisposed Then
                _objClaves.Dispose()
            End If
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCPanelCifraTexto))
        Me.GroupBoxCifrarTexto = New System.Windows.Forms.GroupBox()
        Me.ButtonCifraTexto = New System.Windows.Forms.Button()
        Me.ButtonTextoCifradoCopiar = New System.Windows.Forms.Button()
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.ButtonTextoCifradoBorrar = New System.Windows.Forms.Button()
        Me.ButtonTextoClaroBorrar = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonHacerOperacion = New System.Windows.Forms.Button()
        Me.CheckBoxComprobarDescifrado = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBoxComprobacion = New System.Windows.Forms.TextBox()
        Me.LabelTituloTextoCifrado = New System.Windows.Forms.Label()
        Me.TextBoxTextoCifrado = New System.Windows.Forms.TextBox()
        Me.LabelTituloTextoClaro = New System.Windows.Forms.Label()
        Me.TextBoxTextoEnClaro = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCifrarTexto.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxCifrarTexto
        '
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonCifraTexto)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoCifradoCopiar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTitulo)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoCifradoBorrar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoClaroBorrar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonLoad)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonSave)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonHacerOperacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.CheckBoxComprobarDescifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxComprobacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTituloTextoCifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxTextoCifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTituloTextoClaro)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxTextoEnClaro)
        Me.GroupBoxCifrarTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxCifrarTexto.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxCifrarTexto.Name = "GroupBoxCifrarTexto"
        Me.GroupBoxCifrarTexto.Size = New System.Drawing.Size(309, 370)
        Me.GroupBoxCifrarTexto.TabIndex = 9
        Me.GroupBoxCifrarTexto.TabStop = False
        '
        'ButtonCifraTexto
        '
        Me.ButtonCifraTexto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCifraTexto.BackColor = System.Drawing.Color.Linen
        Me.ButtonCifraTexto.BackgroundImage = CType(resources.GetObject("ButtonCifraTexto.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCifraTexto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ButtonCifraTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCifraTexto.Location = New System.Drawing.Point(242, 9)
        Me.ButtonCifraTexto.Name = "ButtonCifraTexto"
        Me.ButtonCifraTexto.Size = New System.Drawing.Size(65, 65)
        Me.ButtonCifraTexto.TabIndex = 43
        Me.ButtonCifraTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonCifraTexto, "Cifrar un Texto")
        Me.ButtonCifraTexto.UseVisualStyleBackColor = False
        '
        'ButtonTextoCifradoCopiar
        '
        Me.ButtonTextoCifradoCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoCifradoCopiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoCifradoCopiar.Image = CType(resources.GetObject("ButtonTextoCifradoCopiar.Image"), System.Drawing.Image)
        Me.ButtonTextoCifradoCopiar.Location = New System.Drawing.Point(278, 196)
        Me.ButtonTextoCifradoCopiar.Name = "ButtonTextoCifradoCopiar"
        Me.ButtonTextoCifradoCopiar.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextoCifradoCopiar.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.ButtonTextoCifradoCopiar, "Copiar todo en el portapapeles")
        Me.ButtonTextoCifradoCopiar.UseVisualStyleBackColor = True
        '
        'LabelTitulo
        '
        Me.LabelTitulo.BackColor = System.Drawing.Color.Coral
        Me.LabelTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitulo.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitulo.Location = New System.Drawing.Point(3, 16)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(303, 23)
        Me.LabelTitulo.TabIndex = 10
        Me.LabelTitulo.Text = "Cifrar un texto"
        Me.LabelTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonTextoCifradoBorrar
        '
        Me.ButtonTextoCifradoBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoCifradoBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoCifradoBorrar.Image = CType(resources.GetObject("ButtonTextoCifradoBorrar.Image"), System.Drawing.Image)
        Me.ButtonTextoCifradoBorrar.Location = New System.Drawing.Point(278, 173)
        Me.ButtonTextoCifradoBorrar.Name = "ButtonTextoCifradoBorrar"
        Me.ButtonTextoCifradoBorrar.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextoCifradoBorrar.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.ButtonTextoCifradoBorrar, "Borrar el cuadro de texto")
        Me.ButtonTextoCifradoBorrar.UseVisualStyleBackColor = True
        '
        'ButtonTextoClaroBorrar
        '
        Me.ButtonTextoClaroBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoClaroBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoClaroBorrar.Image = CType(resources.GetObject("ButtonTextoClaroBorrar.Image"), System.Drawing.Image)
        Me.ButtonTextoClaroBorrar.Location = New System.Drawing.Point(278, 107)
        Me.ButtonTextoClaroBorrar.Name = "ButtonTextoClaroBorrar"
        Me.ButtonTextoClaroBorrar.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextoClaroBorrar.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.ButtonTextoClaroBorrar, "Borrar el cuadro de texto")
        Me.ButtonTextoClaroBorrar.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonLoad.Image = CType(resources.GetObject("ButtonLoad.Image"), System.Drawing.Image)
        Me.ButtonLoad.Location = New System.Drawing.Point(278, 78)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(23, 23)
        Me.ButtonLoad.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Cargar un texto [en claro] desde un fichero")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(278, 150)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(23, 23)
        Me.ButtonSave.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Grabar el texto [cifrado] en un fichero")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonHacerOperacion
        '
        Me.ButtonHacerOperacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHacerOperacion.Location = New System.Drawing.Point(16, 341)
        Me.ButtonHacerOperacion.Name = "ButtonHacerOperacion"
        Me.ButtonHacerOperacion.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHacerOperacion.TabIndex = 10
        Me.ButtonHacerOperacion.Text = "Ejecutar"
        Me.ToolTip1.SetToolTip(Me.ButtonHacerOperacion, "Iniciar el proceso de cifrado")
        Me.ButtonHacerOperacion.UseVisualStyleBackColor = True
        '
        'CheckBoxComprobarDescifrado
        '
        Me.CheckBoxComprobarDescifrado.AutoSize = True
        Me.CheckBoxComprobarDescifrado.Location = New System.Drawing.Point(16, 42)
        Me.CheckBoxComprobarDescifrado.Name = "CheckBoxComprobarDescifrado"
        Me.CheckBoxComprobarDescifrado.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxComprobarDescifrado.TabIndex = 8
        Me.CheckBoxComprobarDescifrado.Text = "Comprobar el cifrado"
        Me.CheckBoxComprobarDescifrado.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 286)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(256, 23)
        Me.ProgressBar1.TabIndex = 7
        '
        'TextBoxComprobacion
        '
        Me.TextBoxComprobacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxComprobacion.Location = New System.Drawing.Point(16, 315)
        Me.TextBoxComprobacion.Name = "TextBoxComprobacion"
        Me.TextBoxComprobacion.ReadOnly = True
        Me.TextBoxComprobacion.Size = New System.Drawing.Size(256, 20)
        Me.TextBoxComprobacion.TabIndex = 6
        '
        'LabelTituloTextoCifrado
        '
        Me.LabelTituloTextoCifrado.AutoSize = True
        Me.LabelTituloTextoCifrado.Location = New System.Drawing.Point(16, 137)
        Me.LabelTituloTextoCifrado.Name = "LabelTituloTextoCifrado"
        Me.LabelTituloTextoCifrado.Size = New System.Drawing.Size(70, 13)
        Me.LabelTituloTextoCifrado.TabIndex = 5
        Me.LabelTituloTextoCifrado.Text = "Texto Cifrado"
        '
        'TextBoxTextoCifrado
        '
        Me.TextBoxTextoCifrado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTextoCifrado.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTextoCifrado.Location = New System.Drawing.Point(16, 150)
        Me.TextBoxTextoCifrado.Multiline = True
        Me.TextBoxTextoCifrado.Name = "TextBoxTextoCifrado"
        Me.TextBoxTextoCifrado.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxTextoCifrado.Size = New System.Drawing.Size(256, 130)
        Me.TextBoxTextoCifrado.TabIndex = 4
        '
        'LabelTituloTextoClaro
        '
        Me.LabelTituloTextoClaro.AutoSize = True
        Me.LabelTituloTextoClaro.Location = New System.Drawing.Point(16, 62)
        Me.LabelTituloTextoClaro.Name = "LabelTituloTextoClaro"
        Me.LabelTituloTextoClaro.Size = New System.Drawing.Size(75, 13)
        Me.LabelTituloTextoClaro.TabIndex = 3
        Me.LabelTituloTextoClaro.Text = "Texto en claro"
        '
        'TextBoxTextoEnClaro
        '
        Me.TextBoxTextoEnClaro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTextoEnClaro.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTextoEnClaro.Location = New System.Drawing.Point(16, 78)
        Me.TextBoxTextoEnClaro.Multiline = True
        Me.TextBoxTextoEnClaro.Name = "TextBoxTextoEnClaro"
        Me.TextBoxTextoEnClaro.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxTextoEnClaro.Size = New System.Drawing.Size(256, 59)
        Me.TextBoxTextoEnClaro.TabIndex = 2
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UCPanelCifraTexto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBoxCifrarTexto)
        Me.Name = "UCPanelCifraTexto"
        Me.Size = New System.Drawing.Size(309, 370)
        Me.GroupBoxCifrarTexto.ResumeLayout(False)
        Me.GroupBoxCifrarTexto.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxCifrarTexto As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonTextoCifradoBorrar As System.Windows.Forms.Button
    Friend WithEvents ButtonTextoClaroBorrar As System.Windows.Forms.Button
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonHacerOperacion As System.Windows.Forms.Button
    Friend WithEvents CheckBoxComprobarDescifrado As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxComprobacion As System.Windows.Forms.TextBox
    Friend WithEvents LabelTituloTextoCifrado As System.Windows.Forms.Label
    Friend WithEvents TextBoxTextoCifrado As System.Windows.Forms.TextBox
    Friend WithEvents LabelTituloTextoClaro As System.Windows.Forms.Label
    Friend WithEvents TextBoxTextoEnClaro As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTextoCifradoCopiar As System.Windows.Forms.Button
    Friend WithEvents LabelTitulo As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ButtonCifraTexto As Button
End Class
