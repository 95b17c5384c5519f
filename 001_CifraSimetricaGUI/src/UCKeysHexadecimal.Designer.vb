Imports CifraSimetricaGUI.Util

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCKeysHexadecimal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCKeysHexadecimal))
        Me.LabelIV = New System.Windows.Forms.Label()
        Me.LabelKey = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ButtonGenerarKey = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonGenerarIV = New System.Windows.Forms.Button()
        Me.ButtonGenerarIVAleatorio = New System.Windows.Forms.Button()
        Me.ButtonGenerarKeyAleatoria = New System.Windows.Forms.Button()
        Me.ComboBoxCifra = New System.Windows.Forms.ComboBox()
        Me.LabelCifra = New System.Windows.Forms.Label()
        Me.TextBoxKey = New CifraSimetricaGUI.UCTextboxUnaLinea()
        Me.TextBoxIV = New CifraSimetricaGUI.UCTextboxUnaLinea()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelIV
        '
        Me.LabelIV.AutoSize = True
        Me.LabelIV.Location = New System.Drawing.Point(6, 52)
        Me.LabelIV.Name = "LabelIV"
        Me.LabelIV.Size = New System.Drawing.Size(17, 13)
        Me.LabelIV.TabIndex = 2
        Me.LabelIV.Text = "IV"
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Location = New System.Drawing.Point(6, 29)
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
        Me.ButtonGenerarKey.Location = New System.Drawing.Point(289, 24)
        Me.ButtonGenerarKey.Name = "ButtonGenerarKey"
        Me.ButtonGenerarKey.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGenerarKey.TabIndex = 11
        Me.ButtonGenerarKey.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonGenerarKey, "Generar")
        Me.ButtonGenerarKey.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLoad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonLoad.Image = CType(resources.GetObject("ButtonLoad.Image"), System.Drawing.Image)
        Me.ButtonLoad.Location = New System.Drawing.Point(318, 1)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(23, 23)
        Me.ButtonLoad.TabIndex = 37
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.Location = New System.Drawing.Point(289, 0)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(23, 23)
        Me.ButtonSave.TabIndex = 35
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonGenerarIV
        '
        Me.ButtonGenerarIV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGenerarIV.Image = CType(resources.GetObject("ButtonGenerarIV.Image"), System.Drawing.Image)
        Me.ButtonGenerarIV.Location = New System.Drawing.Point(289, 47)
        Me.ButtonGenerarIV.Name = "ButtonGenerarIV"
        Me.ButtonGenerarIV.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGenerarIV.TabIndex = 40
        Me.ButtonGenerarIV.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonGenerarIV, "Generar")
        Me.ButtonGenerarIV.UseVisualStyleBackColor = True
        '
        'ButtonGenerarIVAleatorio
        '
        Me.ButtonGenerarIVAleatorio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGenerarIVAleatorio.Image = CType(resources.GetObject("ButtonGenerarIVAleatorio.Image"), System.Drawing.Image)
        Me.ButtonGenerarIVAleatorio.Location = New System.Drawing.Point(318, 47)
        Me.ButtonGenerarIVAleatorio.Name = "ButtonGenerarIVAleatorio"
        Me.ButtonGenerarIVAleatorio.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGenerarIVAleatorio.TabIndex = 43
        Me.ButtonGenerarIVAleatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonGenerarIVAleatorio, "Generar un IV aleatorio")
        Me.ButtonGenerarIVAleatorio.UseVisualStyleBackColor = True
        '
        'ButtonGenerarKeyAleatoria
        '
        Me.ButtonGenerarKeyAleatoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGenerarKeyAleatoria.Image = CType(resources.GetObject("ButtonGenerarKeyAleatoria.Image"), System.Drawing.Image)
        Me.ButtonGenerarKeyAleatoria.Location = New System.Drawing.Point(318, 24)
        Me.ButtonGenerarKeyAleatoria.Name = "ButtonGenerarKeyAleatoria"
        Me.ButtonGenerarKeyAleatoria.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGenerarKeyAleatoria.TabIndex = 44
        Me.ButtonGenerarKeyAleatoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonGenerarKeyAleatoria, "Generar una clave aleatoria")
        Me.ButtonGenerarKeyAleatoria.UseVisualStyleBackColor = True
        '
        'ComboBoxCifra
        '
        Me.ComboBoxCifra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxCifra.FormattingEnabled = True
        Me.ComboBoxCifra.Location = New System.Drawing.Point(37, 2)
        Me.ComboBoxCifra.Name = "ComboBoxCifra"
        Me.ComboBoxCifra.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxCifra.TabIndex = 41
        '
        'LabelCifra
        '
        Me.LabelCifra.AutoSize = True
        Me.LabelCifra.Location = New System.Drawing.Point(6, 6)
        Me.LabelCifra.Name = "LabelCifra"
        Me.LabelCifra.Size = New System.Drawing.Size(28, 13)
        Me.LabelCifra.TabIndex = 42
        Me.LabelCifra.Text = "Cifra"
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxKey.Location = New System.Drawing.Point(37, 25)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(246, 20)
        Me.TextBoxKey.TabIndex = 7
        Me.TextBoxKey.ZAvisarConSonidos = False
        Me.TextBoxKey.ZText = ""
        Me.TextBoxKey.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.TextBoxKey.ZTextBoxMaxLength = 32767
        Me.TextBoxKey.ZTextBoxReadOnly = False
        Me.TextBoxKey.ZValoresVaciosPermitidos = True
        '
        'TextBoxIV
        '
        Me.TextBoxIV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxIV.Location = New System.Drawing.Point(37, 48)
        Me.TextBoxIV.Name = "TextBoxIV"
        Me.TextBoxIV.Size = New System.Drawing.Size(246, 20)
        Me.TextBoxIV.TabIndex = 6
        Me.TextBoxIV.ZAvisarConSonidos = False
        Me.TextBoxIV.ZText = ""
        Me.TextBoxIV.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.TextBoxIV.ZTextBoxMaxLength = 32767
        Me.TextBoxIV.ZTextBoxReadOnly = False
        Me.TextBoxIV.ZValoresVaciosPermitidos = True
        '
        'UCKeysHexadecimal4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ButtonGenerarKeyAleatoria)
        Me.Controls.Add(Me.ButtonGenerarIVAleatorio)
        Me.Controls.Add(Me.TextBoxKey)
        Me.Controls.Add(Me.TextBoxIV)
        Me.Controls.Add(Me.LabelIV)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.ButtonGenerarKey)
        Me.Controls.Add(Me.ComboBoxCifra)
        Me.Controls.Add(Me.ButtonGenerarIV)
        Me.Controls.Add(Me.ButtonLoad)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelCifra)
        Me.MaximumSize = New System.Drawing.Size(3000, 70)
        Me.MinimumSize = New System.Drawing.Size(0, 70)
        Me.Name = "UCKeysHexadecimal4"
        Me.Size = New System.Drawing.Size(344, 70)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents TextBoxKey As UCTextboxUnaLinea
    Private WithEvents TextBoxIV As UCTextboxUnaLinea
    Private WithEvents LabelIV As System.Windows.Forms.Label
    Private WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Private WithEvents ButtonGenerarKey As System.Windows.Forms.Button
    Friend WithEvents ComboBoxCifra As System.Windows.Forms.ComboBox
    Private WithEvents ButtonGenerarIV As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Private WithEvents LabelCifra As System.Windows.Forms.Label
    Private WithEvents ButtonGenerarKeyAleatoria As System.Windows.Forms.Button
    Private WithEvents ButtonGenerarIVAleatorio As System.Windows.Forms.Button
End Class
