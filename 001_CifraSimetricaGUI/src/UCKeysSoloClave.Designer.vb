<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCKeysSoloClave
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCKeysSoloClave))
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxVerContraseñaEnClaro = New System.Windows.Forms.CheckBox()
        Me.TextBoxKey = New CifraSimetricaGUI.UCTextboxUnaLinea()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Location = New System.Drawing.Point(2, 6)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(25, 13)
        Me.LabelKey.TabIndex = 0
        Me.LabelKey.Text = "Key"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonLoad.Image = CType(resources.GetObject("ButtonLoad.Image"), System.Drawing.Image)
        Me.ButtonLoad.Location = New System.Drawing.Point(199, 21)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(23, 23)
        Me.ButtonLoad.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Recupera una clave guardada previamente en un fichero")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(170, 21)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(23, 23)
        Me.ButtonSave.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Guarda la clave en un fichero en el disco")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'CheckBoxVerContraseñaEnClaro
        '
        Me.CheckBoxVerContraseñaEnClaro.AutoSize = True
        Me.CheckBoxVerContraseñaEnClaro.Checked = True
        Me.CheckBoxVerContraseñaEnClaro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxVerContraseñaEnClaro.Location = New System.Drawing.Point(4, 25)
        Me.CheckBoxVerContraseñaEnClaro.Name = "CheckBoxVerContraseñaEnClaro"
        Me.CheckBoxVerContraseñaEnClaro.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxVerContraseñaEnClaro.TabIndex = 43
        Me.CheckBoxVerContraseñaEnClaro.Text = "Ver la clave en claro"
        Me.ToolTip1.SetToolTip(Me.CheckBoxVerContraseñaEnClaro, "Permite ocultar o mostrar la clave")
        Me.CheckBoxVerContraseñaEnClaro.UseVisualStyleBackColor = True
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxKey.Location = New System.Drawing.Point(26, 2)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(196, 20)
        Me.TextBoxKey.TabIndex = 7
        Me.TextBoxKey.ZAvisarConSonidos = False
        Me.TextBoxKey.ZText = ""
        Me.TextBoxKey.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.TextBoxKey.ZTextBoxMaxLength = 32767
        Me.TextBoxKey.ZTextBoxPasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBoxKey.ZTextBoxReadOnly = False
        Me.TextBoxKey.ZValoresVaciosPermitidos = True
        '
        'UCKeysSoloClave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.CheckBoxVerContraseñaEnClaro)
        Me.Controls.Add(Me.TextBoxKey)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.ButtonLoad)
        Me.Controls.Add(Me.ButtonSave)
        Me.MaximumSize = New System.Drawing.Size(3000, 44)
        Me.Name = "UCKeysSoloClave"
        Me.Size = New System.Drawing.Size(225, 44)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TextBoxKey As UCTextboxUnaLinea
    Private WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents CheckBoxVerContraseñaEnClaro As System.Windows.Forms.CheckBox
End Class
