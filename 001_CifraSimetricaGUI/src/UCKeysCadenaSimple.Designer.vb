<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCKeysCadenaSimple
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
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCKeysCadenaSimple))
    Me.LabelKey = New System.Windows.Forms.Label
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.ButtonGenerarKey = New System.Windows.Forms.Button
    Me.ButtonLoad = New System.Windows.Forms.Button
    Me.ButtonSave = New System.Windows.Forms.Button
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.ComboBoxCifra = New System.Windows.Forms.ComboBox
    Me.LabelCifra = New System.Windows.Forms.Label
    Me.CheckBoxVerContraseñaEnClaro = New System.Windows.Forms.CheckBox
    Me.TextBoxKey = New CifraSimetricaGUI.UCTextboxUnaLinea
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'LabelKey
    '
    Me.LabelKey.AutoSize = True
    Me.LabelKey.Location = New System.Drawing.Point(6, 30)
    Me.LabelKey.Name = "LabelKey"
    Me.LabelKey.Size = New System.Drawing.Size(25, 13)
    Me.LabelKey.TabIndex = 0
    Me.LabelKey.Text = "Key"
    '
    'ErrorProvider1
    '
    Me.ErrorProvider1.ContainerControl = Me
    '
    'ButtonGenerarKey
    '
    Me.ButtonGenerarKey.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonGenerarKey.Image = CType(resources.GetObject("ButtonGenerarKey.Image"), System.Drawing.Image)
    Me.ButtonGenerarKey.Location = New System.Drawing.Point(224, 25)
    Me.ButtonGenerarKey.Name = "ButtonGenerarKey"
    Me.ButtonGenerarKey.Size = New System.Drawing.Size(23, 23)
    Me.ButtonGenerarKey.TabIndex = 11
    Me.ButtonGenerarKey.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    Me.ToolTip1.SetToolTip(Me.ButtonGenerarKey, "Generar")
    Me.ButtonGenerarKey.UseVisualStyleBackColor = True
    Me.ButtonGenerarKey.Visible = False
    '
    'ButtonLoad
    '
    Me.ButtonLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ButtonLoad.Image = CType(resources.GetObject("ButtonLoad.Image"), System.Drawing.Image)
    Me.ButtonLoad.Location = New System.Drawing.Point(224, 0)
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
    Me.ButtonSave.Location = New System.Drawing.Point(195, 0)
    Me.ButtonSave.Name = "ButtonSave"
    Me.ButtonSave.Size = New System.Drawing.Size(23, 23)
    Me.ButtonSave.TabIndex = 35
    Me.ToolTip1.SetToolTip(Me.ButtonSave, "Guarda la clave en un fichero en el disco")
    Me.ButtonSave.UseVisualStyleBackColor = True
    '
    'ComboBoxCifra
    '
    Me.ComboBoxCifra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ComboBoxCifra.FormattingEnabled = True
    Me.ComboBoxCifra.Location = New System.Drawing.Point(37, 1)
    Me.ComboBoxCifra.Name = "ComboBoxCifra"
    Me.ComboBoxCifra.Size = New System.Drawing.Size(140, 21)
    Me.ComboBoxCifra.TabIndex = 41
    '
    'LabelCifra
    '
    Me.LabelCifra.AutoSize = True
    Me.LabelCifra.Location = New System.Drawing.Point(6, 5)
    Me.LabelCifra.Name = "LabelCifra"
    Me.LabelCifra.Size = New System.Drawing.Size(28, 13)
    Me.LabelCifra.TabIndex = 42
    Me.LabelCifra.Text = "Cifra"
    '
    'CheckBoxVerContraseñaEnClaro
    '
    Me.CheckBoxVerContraseñaEnClaro.AutoSize = True
    Me.CheckBoxVerContraseñaEnClaro.Checked = True
    Me.CheckBoxVerContraseñaEnClaro.CheckState = System.Windows.Forms.CheckState.Checked
    Me.CheckBoxVerContraseñaEnClaro.Location = New System.Drawing.Point(9, 50)
    Me.CheckBoxVerContraseñaEnClaro.Name = "CheckBoxVerContraseñaEnClaro"
    Me.CheckBoxVerContraseñaEnClaro.Size = New System.Drawing.Size(177, 17)
    Me.CheckBoxVerContraseñaEnClaro.TabIndex = 43
    Me.CheckBoxVerContraseñaEnClaro.Text = "Ver la contraseña (Key) en claro"
    Me.ToolTip1.SetToolTip(Me.CheckBoxVerContraseñaEnClaro, "Permite ocultar o mostrar la clave")
    Me.CheckBoxVerContraseñaEnClaro.UseVisualStyleBackColor = True
    '
    'TextBoxKey
    '
    Me.TextBoxKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TextBoxKey.Location = New System.Drawing.Point(37, 26)
    Me.TextBoxKey.Name = "TextBoxKey"
    Me.TextBoxKey.Size = New System.Drawing.Size(181, 20)
    Me.TextBoxKey.TabIndex = 7
    Me.TextBoxKey.ZAvisarConSonidos = False
    Me.TextBoxKey.ZText = ""
    Me.TextBoxKey.ZTextBoxBackColor = System.Drawing.SystemColors.Window
    Me.TextBoxKey.ZTextBoxMaxLength = 32767
    Me.TextBoxKey.ZTextBoxPasswordChar = Global.Microsoft.VisualBasic.Chr(0)
    Me.TextBoxKey.ZTextBoxReadOnly = False
    Me.TextBoxKey.ZValoresVaciosPermitidos = True
    '
    'UCKeysCadenaSimple
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.Controls.Add(Me.CheckBoxVerContraseñaEnClaro)
    Me.Controls.Add(Me.TextBoxKey)
    Me.Controls.Add(Me.LabelKey)
    Me.Controls.Add(Me.ButtonGenerarKey)
    Me.Controls.Add(Me.ComboBoxCifra)
    Me.Controls.Add(Me.ButtonLoad)
    Me.Controls.Add(Me.ButtonSave)
    Me.Controls.Add(Me.LabelCifra)
    Me.MaximumSize = New System.Drawing.Size(3000, 70)
    Me.Name = "UCKeysCadenaSimple"
    Me.Size = New System.Drawing.Size(250, 70)
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
    Private WithEvents TextBoxKey As UCTextboxUnaLinea
  Private WithEvents LabelKey As System.Windows.Forms.Label
  Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
  Private WithEvents ButtonGenerarKey As System.Windows.Forms.Button
  Friend WithEvents ComboBoxCifra As System.Windows.Forms.ComboBox
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents ButtonLoad As System.Windows.Forms.Button
  Friend WithEvents ButtonSave As System.Windows.Forms.Button
  Private WithEvents LabelCifra As System.Windows.Forms.Label
  Friend WithEvents CheckBoxVerContraseñaEnClaro As System.Windows.Forms.CheckBox

End Class
