<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainTres
    Inherits CifraSimetricaGUI.FormBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainTres))
        Me.PanelSalida = New System.Windows.Forms.Panel
        Me.GroupBoxDonde = New System.Windows.Forms.GroupBox
        Me.RadioButtonDondeFicheros = New System.Windows.Forms.RadioButton
        Me.RadioButtonDondeTexto = New System.Windows.Forms.RadioButton
        Me.GroupBoxOperacion = New System.Windows.Forms.GroupBox
        Me.RadioButtonOperacionNinguna = New System.Windows.Forms.RadioButton
        Me.RadioButtonOperacionDescifra = New System.Windows.Forms.RadioButton
        Me.RadioButtonOperacionCifra = New System.Windows.Forms.RadioButton
        Me.UcKeysSoloClave1 = New CifraSimetricaGUI.UCKeysSoloClave
        Me.GroupBoxCifra = New System.Windows.Forms.GroupBox
        Me.RadioButtonCifraCambiar = New System.Windows.Forms.RadioButton
        Me.RadioButtonCifraAes = New System.Windows.Forms.RadioButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonTerminar = New System.Windows.Forms.Button
        Me.GroupBoxDonde.SuspendLayout()
        Me.GroupBoxOperacion.SuspendLayout()
        Me.GroupBoxCifra.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSalida
        '
        Me.PanelSalida.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSalida.Location = New System.Drawing.Point(228, 35)
        Me.PanelSalida.Name = "PanelSalida"
        Me.PanelSalida.Size = New System.Drawing.Size(345, 277)
        Me.PanelSalida.TabIndex = 38
        '
        'GroupBoxDonde
        '
        Me.GroupBoxDonde.BackColor = System.Drawing.Color.DarkKhaki
        Me.GroupBoxDonde.Controls.Add(Me.RadioButtonDondeFicheros)
        Me.GroupBoxDonde.Controls.Add(Me.RadioButtonDondeTexto)
        Me.GroupBoxDonde.Location = New System.Drawing.Point(115, 130)
        Me.GroupBoxDonde.Name = "GroupBoxDonde"
        Me.GroupBoxDonde.Size = New System.Drawing.Size(86, 86)
        Me.GroupBoxDonde.TabIndex = 37
        Me.GroupBoxDonde.TabStop = False
        Me.GroupBoxDonde.Text = "Donde"
        '
        'RadioButtonDondeFicheros
        '
        Me.RadioButtonDondeFicheros.AutoSize = True
        Me.RadioButtonDondeFicheros.Location = New System.Drawing.Point(11, 65)
        Me.RadioButtonDondeFicheros.Name = "RadioButtonDondeFicheros"
        Me.RadioButtonDondeFicheros.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonDondeFicheros.TabIndex = 1
        Me.RadioButtonDondeFicheros.Text = "Ficheros"
        Me.ToolTip1.SetToolTip(Me.RadioButtonDondeFicheros, "Se cifra/descifra un Fichero")
        Me.RadioButtonDondeFicheros.UseVisualStyleBackColor = True
        '
        'RadioButtonDondeTexto
        '
        Me.RadioButtonDondeTexto.AutoSize = True
        Me.RadioButtonDondeTexto.Checked = True
        Me.RadioButtonDondeTexto.Location = New System.Drawing.Point(11, 42)
        Me.RadioButtonDondeTexto.Name = "RadioButtonDondeTexto"
        Me.RadioButtonDondeTexto.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonDondeTexto.TabIndex = 0
        Me.RadioButtonDondeTexto.TabStop = True
        Me.RadioButtonDondeTexto.Text = "Texto"
        Me.ToolTip1.SetToolTip(Me.RadioButtonDondeTexto, "Se cifra/descifra un texto")
        Me.RadioButtonDondeTexto.UseVisualStyleBackColor = True
        '
        'GroupBoxOperacion
        '
        Me.GroupBoxOperacion.BackColor = System.Drawing.Color.DarkKhaki
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionNinguna)
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionDescifra)
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionCifra)
        Me.GroupBoxOperacion.Location = New System.Drawing.Point(12, 130)
        Me.GroupBoxOperacion.Name = "GroupBoxOperacion"
        Me.GroupBoxOperacion.Size = New System.Drawing.Size(86, 86)
        Me.GroupBoxOperacion.TabIndex = 36
        Me.GroupBoxOperacion.TabStop = False
        Me.GroupBoxOperacion.Text = "Operacion"
        '
        'RadioButtonOperacionNinguna
        '
        Me.RadioButtonOperacionNinguna.AutoSize = True
        Me.RadioButtonOperacionNinguna.Checked = True
        Me.RadioButtonOperacionNinguna.Location = New System.Drawing.Point(11, 19)
        Me.RadioButtonOperacionNinguna.Name = "RadioButtonOperacionNinguna"
        Me.RadioButtonOperacionNinguna.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonOperacionNinguna.TabIndex = 2
        Me.RadioButtonOperacionNinguna.TabStop = True
        Me.RadioButtonOperacionNinguna.Text = "Ninguna"
        Me.RadioButtonOperacionNinguna.UseVisualStyleBackColor = True
        '
        'RadioButtonOperacionDescifra
        '
        Me.RadioButtonOperacionDescifra.AutoSize = True
        Me.RadioButtonOperacionDescifra.Location = New System.Drawing.Point(11, 65)
        Me.RadioButtonOperacionDescifra.Name = "RadioButtonOperacionDescifra"
        Me.RadioButtonOperacionDescifra.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonOperacionDescifra.TabIndex = 1
        Me.RadioButtonOperacionDescifra.Text = "Descifra"
        Me.ToolTip1.SetToolTip(Me.RadioButtonOperacionDescifra, "Se realizara una operacion de descifrado")
        Me.RadioButtonOperacionDescifra.UseVisualStyleBackColor = True
        '
        'RadioButtonOperacionCifra
        '
        Me.RadioButtonOperacionCifra.AutoSize = True
        Me.RadioButtonOperacionCifra.Location = New System.Drawing.Point(11, 42)
        Me.RadioButtonOperacionCifra.Name = "RadioButtonOperacionCifra"
        Me.RadioButtonOperacionCifra.Size = New System.Drawing.Size(46, 17)
        Me.RadioButtonOperacionCifra.TabIndex = 0
        Me.RadioButtonOperacionCifra.Text = "Cifra"
        Me.ToolTip1.SetToolTip(Me.RadioButtonOperacionCifra, "Se realizara una operacion de cifrado")
        Me.RadioButtonOperacionCifra.UseVisualStyleBackColor = True
        '
        'UcKeysSoloClave1
        '
        Me.UcKeysSoloClave1.AlgoritmoCifrado = CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica.AlgoritmosCifradoSimetricoE.Aes
        Me.UcKeysSoloClave1.BackColor = System.Drawing.SystemColors.Control
        Me.UcKeysSoloClave1.Key = ""
        Me.UcKeysSoloClave1.Location = New System.Drawing.Point(12, 48)
        Me.UcKeysSoloClave1.MaximumSize = New System.Drawing.Size(3000, 44)
        Me.UcKeysSoloClave1.Name = "UcKeysSoloClave1"
        Me.UcKeysSoloClave1.Size = New System.Drawing.Size(210, 44)
        Me.UcKeysSoloClave1.TabIndex = 39
        '
        'GroupBoxCifra
        '
        Me.GroupBoxCifra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCifra.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxCifra.Controls.Add(Me.RadioButtonCifraCambiar)
        Me.GroupBoxCifra.Controls.Add(Me.RadioButtonCifraAes)
        Me.GroupBoxCifra.Location = New System.Drawing.Point(12, 247)
        Me.GroupBoxCifra.Name = "GroupBoxCifra"
        Me.GroupBoxCifra.Size = New System.Drawing.Size(86, 69)
        Me.GroupBoxCifra.TabIndex = 41
        Me.GroupBoxCifra.TabStop = False
        Me.GroupBoxCifra.Text = "Cifra"
        '
        'RadioButtonCifraCambiar
        '
        Me.RadioButtonCifraCambiar.AutoSize = True
        Me.RadioButtonCifraCambiar.Location = New System.Drawing.Point(11, 42)
        Me.RadioButtonCifraCambiar.Name = "RadioButtonCifraCambiar"
        Me.RadioButtonCifraCambiar.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonCifraCambiar.TabIndex = 1
        Me.RadioButtonCifraCambiar.Text = "Cambiar"
        Me.ToolTip1.SetToolTip(Me.RadioButtonCifraCambiar, "Permite cambiar el algoritmo de cifrado")
        Me.RadioButtonCifraCambiar.UseVisualStyleBackColor = True
        '
        'RadioButtonCifraAes
        '
        Me.RadioButtonCifraAes.AutoSize = True
        Me.RadioButtonCifraAes.Checked = True
        Me.RadioButtonCifraAes.Location = New System.Drawing.Point(11, 19)
        Me.RadioButtonCifraAes.Name = "RadioButtonCifraAes"
        Me.RadioButtonCifraAes.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonCifraAes.TabIndex = 0
        Me.RadioButtonCifraAes.TabStop = True
        Me.RadioButtonCifraAes.Text = "Aes"
        Me.ToolTip1.SetToolTip(Me.RadioButtonCifraAes, "Este es el algoritmo de cifrado que se usa")
        Me.RadioButtonCifraAes.UseVisualStyleBackColor = True
        '
        'ButtonTerminar
        '
        Me.ButtonTerminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonTerminar.Location = New System.Drawing.Point(115, 288)
        Me.ButtonTerminar.Name = "ButtonTerminar"
        Me.ButtonTerminar.Size = New System.Drawing.Size(86, 23)
        Me.ButtonTerminar.TabIndex = 42
        Me.ButtonTerminar.Text = "Terminar"
        Me.ButtonTerminar.UseVisualStyleBackColor = True
        '
        'FormMainTres
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.Beige
        Me.ClientSize = New System.Drawing.Size(584, 341)
        Me.Controls.Add(Me.ButtonTerminar)
        Me.Controls.Add(Me.GroupBoxCifra)
        Me.Controls.Add(Me.UcKeysSoloClave1)
        Me.Controls.Add(Me.PanelSalida)
        Me.Controls.Add(Me.GroupBoxDonde)
        Me.Controls.Add(Me.GroupBoxOperacion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMainTres"
        Me.Text = "[GUI] - Cifra / Descifra - [AES]"
        Me.Controls.SetChildIndex(Me.GroupBoxOperacion, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxDonde, 0)
        Me.Controls.SetChildIndex(Me.PanelSalida, 0)
        Me.Controls.SetChildIndex(Me.UcKeysSoloClave1, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxCifra, 0)
        Me.Controls.SetChildIndex(Me.ButtonTerminar, 0)
        Me.GroupBoxDonde.ResumeLayout(False)
        Me.GroupBoxDonde.PerformLayout()
        Me.GroupBoxOperacion.ResumeLayout(False)
        Me.GroupBoxOperacion.PerformLayout()
        Me.GroupBoxCifra.ResumeLayout(False)
        Me.GroupBoxCifra.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelSalida As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxDonde As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonDondeFicheros As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDondeTexto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxOperacion As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonOperacionDescifra As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOperacionCifra As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOperacionNinguna As System.Windows.Forms.RadioButton
    Friend WithEvents UcKeysSoloClave1 As CifraSimetricaGUI.UCKeysSoloClave
    Friend WithEvents GroupBoxCifra As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonCifraCambiar As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCifraAes As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonTerminar As System.Windows.Forms.Button

End Class
