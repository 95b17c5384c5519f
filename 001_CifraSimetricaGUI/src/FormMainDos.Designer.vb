<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMainDos
    Inherits FormBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMainDos))
        Me.PanelSalida = New System.Windows.Forms.Panel()
        Me.UcKeysCadenaSimple1 = New UCKeysCadenaSimple()
        Me.GroupBoxDonde = New System.Windows.Forms.GroupBox()
        Me.RadioButtonDondeFicheros = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDondeTexto = New System.Windows.Forms.RadioButton()
        Me.GroupBoxOperacion = New System.Windows.Forms.GroupBox()
        Me.RadioButtonOperacionNinguna = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOperacionDescifra = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOperacionCifra = New System.Windows.Forms.RadioButton()
        Me.ButtonTerminar = New System.Windows.Forms.Button()
        Me.GroupBoxDonde.SuspendLayout()
        Me.GroupBoxOperacion.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelSalida
        '
        Me.PanelSalida.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSalida.Location = New System.Drawing.Point(230, 35)
        Me.PanelSalida.Name = "PanelSalida"
        Me.PanelSalida.Size = New System.Drawing.Size(343, 277)
        Me.PanelSalida.TabIndex = 38
        '
        'UcKeysCadenaSimple1
        '
        Me.UcKeysCadenaSimple1.AlgoritmoCifrado = CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica.AlgoritmosCifradoSimetricoE.TripleDES
        Me.UcKeysCadenaSimple1.BackColor = System.Drawing.SystemColors.Control
        Me.UcKeysCadenaSimple1.Key = ""
        Me.UcKeysCadenaSimple1.Location = New System.Drawing.Point(12, 48)
        Me.UcKeysCadenaSimple1.MaximumSize = New System.Drawing.Size(3000, 70)
        Me.UcKeysCadenaSimple1.Name = "UcKeysCadenaSimple1"
        Me.UcKeysCadenaSimple1.Size = New System.Drawing.Size(211, 70)
        Me.UcKeysCadenaSimple1.TabIndex = 41
        '
        'GroupBoxDonde
        '
        Me.GroupBoxDonde.Controls.Add(Me.RadioButtonDondeFicheros)
        Me.GroupBoxDonde.Controls.Add(Me.RadioButtonDondeTexto)
        Me.GroupBoxDonde.Location = New System.Drawing.Point(115, 130)
        Me.GroupBoxDonde.Name = "GroupBoxDonde"
        Me.GroupBoxDonde.Size = New System.Drawing.Size(86, 86)
        Me.GroupBoxDonde.TabIndex = 43
        Me.GroupBoxDonde.TabStop = False
        Me.GroupBoxDonde.Text = "Donde"
        '
        'RadioButtonDondeFicheros
        '
        Me.RadioButtonDondeFicheros.AutoSize = True
        Me.RadioButtonDondeFicheros.Location = New System.Drawing.Point(6, 65)
        Me.RadioButtonDondeFicheros.Name = "RadioButtonDondeFicheros"
        Me.RadioButtonDondeFicheros.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonDondeFicheros.TabIndex = 1
        Me.RadioButtonDondeFicheros.Text = "Ficheros"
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
        Me.RadioButtonDondeTexto.UseVisualStyleBackColor = True
        '
        'GroupBoxOperacion
        '
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionNinguna)
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionDescifra)
        Me.GroupBoxOperacion.Controls.Add(Me.RadioButtonOperacionCifra)
        Me.GroupBoxOperacion.Location = New System.Drawing.Point(12, 130)
        Me.GroupBoxOperacion.Name = "GroupBoxOperacion"
        Me.GroupBoxOperacion.Size = New System.Drawing.Size(86, 86)
        Me.GroupBoxOperacion.TabIndex = 42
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
        Me.RadioButtonOperacionCifra.UseVisualStyleBackColor = True
        '
        'ButtonTerminar
        '
        Me.ButtonTerminar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonTerminar.Location = New System.Drawing.Point(115, 290)
        Me.ButtonTerminar.Name = "ButtonTerminar"
        Me.ButtonTerminar.Size = New System.Drawing.Size(86, 23)
        Me.ButtonTerminar.TabIndex = 44
        Me.ButtonTerminar.Text = "Terminar"
        Me.ButtonTerminar.UseVisualStyleBackColor = True
        '
        'FormMainDos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(584, 341)
        Me.Controls.Add(Me.PanelSalida)
        Me.Controls.Add(Me.ButtonTerminar)
        Me.Controls.Add(Me.GroupBoxDonde)
        Me.Controls.Add(Me.GroupBoxOperacion)
        Me.Controls.Add(Me.UcKeysCadenaSimple1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMainDos"
        Me.Text = "[GUI] - Cifra / Descifra -"
        Me.Controls.SetChildIndex(Me.UcKeysCadenaSimple1, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxOperacion, 0)
        Me.Controls.SetChildIndex(Me.GroupBoxDonde, 0)
        Me.Controls.SetChildIndex(Me.ButtonTerminar, 0)
        Me.Controls.SetChildIndex(Me.PanelSalida, 0)
        Me.GroupBoxDonde.ResumeLayout(False)
        Me.GroupBoxDonde.PerformLayout()
        Me.GroupBoxOperacion.ResumeLayout(False)
        Me.GroupBoxOperacion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelSalida As System.Windows.Forms.Panel
    Friend WithEvents UcKeysCadenaSimple1 As UCKeysCadenaSimple
    Friend WithEvents GroupBoxDonde As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonDondeFicheros As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDondeTexto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxOperacion As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonOperacionNinguna As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOperacionDescifra As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOperacionCifra As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonTerminar As System.Windows.Forms.Button

End Class
