<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPanelDescifraTexto
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If _objClaves IsNot Nothing AndAlso Not _objClaves.IsDisposed Then _objClaves.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCPanelDescifraTexto))
        Me.GroupBoxCifrarTexto = New System.Windows.Forms.GroupBox()
        Me.CheckBoxComprobarDescifrado = New System.Windows.Forms.CheckBox()
        Me.ButtonDescifraTexto = New System.Windows.Forms.Button()
        Me.ButtonTextoCifradoCopiar = New System.Windows.Forms.Button()
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.ButtonTextoCifradoBorrar = New System.Windows.Forms.Button()
        Me.ButtonTextoClaroBorrar = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonHacerOperacion = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBoxComprobacion = New System.Windows.Forms.TextBox()
        Me.LabelTituloTextoDescifrado = New System.Windows.Forms.Label()
        Me.TextBoxTextoDescifrado = New System.Windows.Forms.TextBox()
        Me.LabelTituloTextoCifrado = New System.Windows.Forms.Label()
        Me.TextBoxTextoCifrado = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCifrarTexto.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxCifrarTexto
        '
        Me.GroupBoxCifrarTexto.Controls.Add(Me.CheckBoxComprobarDescifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonDescifraTexto)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoCifradoCopiar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTitulo)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoCifradoBorrar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoClaroBorrar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonLoad)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonSave)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonHacerOperacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxComprobacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTituloTextoDescifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxTextoDescifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTituloTextoCifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxTextoCifrado)
        Me.GroupBoxCifrarTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxCifrarTexto.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxCifrarTexto.Name = "GroupBoxCifrarTexto"
        Me.GroupBoxCifrarTexto.Size = New System.Drawing.Size(299, 368)
        Me.GroupBoxCifrarTexto.TabIndex = 9
        Me.GroupBoxCifrarTexto.TabStop = False
        '
        'CheckBoxComprobarDescifrado
        '
        Me.CheckBoxComprobarDescifrado.AutoSize = True
        Me.CheckBoxComprobarDescifrado.Enabled = False
        Me.CheckBoxComprobarDescifrado.Location = New System.Drawing.Point(16, 42)
        Me.CheckBoxComprobarDescifrado.Name = "CheckBoxComprobarDescifrado"
        Me.CheckBoxComprobarDescifrado.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxComprobarDescifrado.TabIndex = 44
        Me.CheckBoxComprobarDescifrado.Text = "Comprobar el cifrado"
        Me.CheckBoxComprobarDescifrado.UseVisualStyleBackColor = True
        '
        'ButtonDescifraTexto
        '
        Me.ButtonDescifraTexto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDescifraTexto.BackColor = System.Drawing.Color.Wheat
        Me.ButtonDescifraTexto.BackgroundImage = CType(resources.GetObject("ButtonDescifraTexto.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDescifraTexto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDescifraTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDescifraTexto.Location = New System.Drawing.Point(232, 9)
        Me.ButtonDescifraTexto.Name = "ButtonDescifraTexto"
        Me.ButtonDescifraTexto.Size = New System.Drawing.Size(65, 65)
        Me.ButtonDescifraTexto.TabIndex = 43
        Me.ButtonDescifraTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonDescifraTexto, "Descifrar un Texto")
        Me.ButtonDescifraTexto.UseVisualStyleBackColor = False
        '
        'ButtonTextoCifradoCopiar
        '
        Me.ButtonTextoCifradoCopiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoCifradoCopiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoCifradoCopiar.Image = CType(resources.GetObject("ButtonTextoCifradoCopiar.Image"), System.Drawing.Image)
        Me.ButtonTextoCifradoCopiar.Location = New System.Drawing.Point(268, 196)
        Me.ButtonTextoCifradoCopiar.Name = "ButtonTextoCifradoCopiar"
        Me.ButtonTextoCifradoCopiar.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextoCifradoCopiar.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.ButtonTextoCifradoCopiar, "Copiar todo en el portapapeles")
        Me.ButtonTextoCifradoCopiar.UseVisualStyleBackColor = True
        '
        'LabelTitulo
        '
        Me.LabelTitulo.BackColor = System.Drawing.Color.Brown
        Me.LabelTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitulo.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitulo.Location = New System.Drawing.Point(3, 16)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(293, 23)
        Me.LabelTitulo.TabIndex = 10
        Me.LabelTitulo.Text = "Descifrar un texto"
        Me.LabelTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonTextoCifradoBorrar
        '
        Me.ButtonTextoCifradoBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoCifradoBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoCifradoBorrar.Image = CType(resources.GetObject("ButtonTextoCifradoBorrar.Image"), System.Drawing.Image)
        Me.ButtonTextoCifradoBorrar.Location = New System.Drawing.Point(268, 173)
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
        Me.ButtonTextoClaroBorrar.Location = New System.Drawing.Point(268, 107)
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
        Me.ButtonLoad.Location = New System.Drawing.Point(268, 78)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(23, 23)
        Me.ButtonLoad.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Cargar un texto [cifrado]  desde un fichero")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(268, 150)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(23, 23)
        Me.ButtonSave.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Grabar el texto [descifrado] en un fichero")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonHacerOperacion
        '
        Me.ButtonHacerOperacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHacerOperacion.Location = New System.Drawing.Point(16, 339)
        Me.ButtonHacerOperacion.Name = "ButtonHacerOperacion"
        Me.ButtonHacerOperacion.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHacerOperacion.TabIndex = 10
        Me.ButtonHacerOperacion.Text = "Ejecutar"
        Me.ToolTip1.SetToolTip(Me.ButtonHacerOperacion, "Iniciar el proceso de descifrado")
        Me.ButtonHacerOperacion.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 284)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(246, 23)
        Me.ProgressBar1.TabIndex = 7
        '
        'TextBoxComprobacion
        '
        Me.TextBoxComprobacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxComprobacion.Location = New System.Drawing.Point(16, 313)
        Me.TextBoxComprobacion.Name = "TextBoxComprobacion"
        Me.TextBoxComprobacion.ReadOnly = True
        Me.TextBoxComprobacion.Size = New System.Drawing.Size(246, 20)
        Me.TextBoxComprobacion.TabIndex = 6
        '
        'LabelTituloTextoDescifrado
        '
        Me.LabelTituloTextoDescifrado.AutoSize = True
        Me.LabelTituloTextoDescifrado.Location = New System.Drawing.Point(16, 137)
        Me.LabelTituloTextoDescifrado.Name = "LabelTituloTextoDescifrado"
        Me.LabelTituloTextoDescifrado.Size = New System.Drawing.Size(88, 13)
        Me.LabelTituloTextoDescifrado.TabIndex = 5
        Me.LabelTituloTextoDescifrado.Text = "Texto Descifrado"
        '
        'TextBoxTextoDescifrado
        '
        Me.TextBoxTextoDescifrado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTextoDescifrado.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTextoDescifrado.Location = New System.Drawing.Point(16, 150)
        Me.TextBoxTextoDescifrado.Multiline = True
        Me.TextBoxTextoDescifrado.Name = "TextBoxTextoDescifrado"
        Me.TextBoxTextoDescifrado.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxTextoDescifrado.Size = New System.Drawing.Size(246, 128)
        Me.TextBoxTextoDescifrado.TabIndex = 4
        '
        'LabelTituloTextoCifrado
        '
        Me.LabelTituloTextoCifrado.AutoSize = True
        Me.LabelTituloTextoCifrado.Location = New System.Drawing.Point(16, 62)
        Me.LabelTituloTextoCifrado.Name = "LabelTituloTextoCifrado"
        Me.LabelTituloTextoCifrado.Size = New System.Drawing.Size(70, 13)
        Me.LabelTituloTextoCifrado.TabIndex = 3
        Me.LabelTituloTextoCifrado.Text = "Texto Cifrado"
        '
        'TextBoxTextoCifrado
        '
        Me.TextBoxTextoCifrado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTextoCifrado.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTextoCifrado.Location = New System.Drawing.Point(16, 78)
        Me.TextBoxTextoCifrado.Multiline = True
        Me.TextBoxTextoCifrado.Name = "TextBoxTextoCifrado"
        Me.TextBoxTextoCifrado.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxTextoCifrado.Size = New System.Drawing.Size(246, 59)
        Me.TextBoxTextoCifrado.TabIndex = 2
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UCPanelDescifraTexto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBoxCifrarTexto)
        Me.Name = "UCPanelDescifraTexto"
        Me.Size = New System.Drawing.Size(299, 368)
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
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxComprobacion As System.Windows.Forms.TextBox
    Friend WithEvents LabelTituloTextoDescifrado As System.Windows.Forms.Label
    Friend WithEvents TextBoxTextoDescifrado As System.Windows.Forms.TextBox
    Friend WithEvents LabelTituloTextoCifrado As System.Windows.Forms.Label
    Friend WithEvents TextBoxTextoCifrado As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTextoCifradoCopiar As System.Windows.Forms.Button
    Friend WithEvents LabelTitulo As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonDescifraTexto As System.Windows.Forms.Button
    Friend WithEvents CheckBoxComprobarDescifrado As System.Windows.Forms.CheckBox
End Class
