Imports System.Windows.Forms
Imports CifraSimetricaBiblioteca.Util.Criptografia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC32Bytes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC32Bytes))
        Me.LabelAlgoritmo = New System.Windows.Forms.Label()
        Me.TextBoxAlgoritmo = New System.Windows.Forms.TextBox()
        Me.TextBoxTipoClaveIV = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxBites = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonGenerarClaveIVAleatorio = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.UC08Bytes1 = New UC08Bytes()
        Me.UC08Bytes2 = New UC08Bytes()
        Me.UC08Bytes4 = New UC08Bytes()
        Me.UC08Bytes3 = New UC08Bytes()
        Me.TextBoxResultado = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelAlgoritmo
        '
        Me.LabelAlgoritmo.AutoSize = True
        Me.LabelAlgoritmo.Location = New System.Drawing.Point(3, 5)
        Me.LabelAlgoritmo.Name = "LabelAlgoritmo"
        Me.LabelAlgoritmo.Size = New System.Drawing.Size(50, 13)
        Me.LabelAlgoritmo.TabIndex = 4
        Me.LabelAlgoritmo.Text = "Algoritmo"
        '
        'TextBoxAlgoritmo
        '
        Me.TextBoxAlgoritmo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxAlgoritmo.Location = New System.Drawing.Point(59, 2)
        Me.TextBoxAlgoritmo.Name = "TextBoxAlgoritmo"
        Me.TextBoxAlgoritmo.Size = New System.Drawing.Size(282, 20)
        Me.TextBoxAlgoritmo.TabIndex = 5
        Me.TextBoxAlgoritmo.Text = "Rijindalel"
        '
        'TextBoxTipoClaveIV
        '
        Me.TextBoxTipoClaveIV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTipoClaveIV.Location = New System.Drawing.Point(59, 22)
        Me.TextBoxTipoClaveIV.Name = "TextBoxTipoClaveIV"
        Me.TextBoxTipoClaveIV.Size = New System.Drawing.Size(282, 20)
        Me.TextBoxTipoClaveIV.TabIndex = 7
        Me.TextBoxTipoClaveIV.Text = "Clave/IV"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Tipo"
        '
        'TextBoxBites
        '
        Me.TextBoxBites.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxBites.Location = New System.Drawing.Point(59, 41)
        Me.TextBoxBites.Name = "TextBoxBites"
        Me.TextBoxBites.Size = New System.Drawing.Size(254, 20)
        Me.TextBoxBites.TabIndex = 9
        Me.TextBoxBites.Text = "128"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Bites"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonGenerarClaveIVAleatorio)
        Me.Panel1.Controls.Add(Me.LabelAlgoritmo)
        Me.Panel1.Controls.Add(Me.TextBoxBites)
        Me.Panel1.Controls.Add(Me.TextBoxAlgoritmo)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBoxTipoClaveIV)
        Me.Panel1.Location = New System.Drawing.Point(1, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(348, 63)
        Me.Panel1.TabIndex = 10
        '
        'ButtonGenerarClaveIVAleatorio
        '
        Me.ButtonGenerarClaveIVAleatorio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonGenerarClaveIVAleatorio.Image = CType(resources.GetObject("ButtonGenerarClaveIVAleatorio.Image"), System.Drawing.Image)
        Me.ButtonGenerarClaveIVAleatorio.Location = New System.Drawing.Point(319, 41)
        Me.ButtonGenerarClaveIVAleatorio.Name = "ButtonGenerarClaveIVAleatorio"
        Me.ButtonGenerarClaveIVAleatorio.Size = New System.Drawing.Size(23, 23)
        Me.ButtonGenerarClaveIVAleatorio.TabIndex = 45
        Me.ButtonGenerarClaveIVAleatorio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonGenerarClaveIVAleatorio, "Generar una clave o IV aleatorio y del tamaño legal máximo")
        Me.ButtonGenerarClaveIVAleatorio.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.UC08Bytes1)
        Me.Panel2.Controls.Add(Me.UC08Bytes2)
        Me.Panel2.Controls.Add(Me.UC08Bytes4)
        Me.Panel2.Controls.Add(Me.UC08Bytes3)
        Me.Panel2.Location = New System.Drawing.Point(1, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(348, 203)
        Me.Panel2.TabIndex = 11
        '
        'UC08Bytes1
        '
        Me.UC08Bytes1.Location = New System.Drawing.Point(1, 2)
        Me.UC08Bytes1.MaximumSize = New System.Drawing.Size(86, 213)
        Me.UC08Bytes1.MinimumSize = New System.Drawing.Size(86, 194)
        Me.UC08Bytes1.Name = "UC08Bytes1"
        Me.UC08Bytes1.Size = New System.Drawing.Size(86, 194)
        Me.UC08Bytes1.TabIndex = 0
        '
        'UC08Bytes2
        '
        Me.UC08Bytes2.Location = New System.Drawing.Point(89, 2)
        Me.UC08Bytes2.MaximumSize = New System.Drawing.Size(86, 213)
        Me.UC08Bytes2.MinimumSize = New System.Drawing.Size(86, 194)
        Me.UC08Bytes2.Name = "UC08Bytes2"
        Me.UC08Bytes2.Size = New System.Drawing.Size(86, 194)
        Me.UC08Bytes2.TabIndex = 1
        '
        'UC08Bytes4
        '
        Me.UC08Bytes4.Location = New System.Drawing.Point(261, 2)
        Me.UC08Bytes4.MaximumSize = New System.Drawing.Size(86, 213)
        Me.UC08Bytes4.MinimumSize = New System.Drawing.Size(86, 194)
        Me.UC08Bytes4.Name = "UC08Bytes4"
        Me.UC08Bytes4.Size = New System.Drawing.Size(86, 194)
        Me.UC08Bytes4.TabIndex = 3
        '
        'UC08Bytes3
        '
        Me.UC08Bytes3.Location = New System.Drawing.Point(175, 2)
        Me.UC08Bytes3.MaximumSize = New System.Drawing.Size(86, 213)
        Me.UC08Bytes3.MinimumSize = New System.Drawing.Size(86, 194)
        Me.UC08Bytes3.Name = "UC08Bytes3"
        Me.UC08Bytes3.Size = New System.Drawing.Size(86, 194)
        Me.UC08Bytes3.TabIndex = 2
        '
        'TextBoxResultado
        '
        Me.TextBoxResultado.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxResultado.Location = New System.Drawing.Point(1, 269)
        Me.TextBoxResultado.Multiline = True
        Me.TextBoxResultado.Name = "TextBoxResultado"
        Me.TextBoxResultado.ReadOnly = True
        Me.TextBoxResultado.Size = New System.Drawing.Size(348, 44)
        Me.TextBoxResultado.TabIndex = 12
        '
        'UC32Bytes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxResultado)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximumSize = New System.Drawing.Size(350, 314)
        Me.MinimumSize = New System.Drawing.Size(350, 314)
        Me.Name = "UC32Bytes"
        Me.Size = New System.Drawing.Size(350, 314)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UC08Bytes1 As UC08Bytes
    Friend WithEvents UC08Bytes2 As UC08Bytes
    Friend WithEvents UC08Bytes3 As UC08Bytes
    Friend WithEvents UC08Bytes4 As UC08Bytes
    Friend WithEvents LabelAlgoritmo As System.Windows.Forms.Label
    Friend WithEvents TextBoxAlgoritmo As TextBox
    Friend WithEvents TextBoxTipoClaveIV As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxBites As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TextBoxResultado As TextBox
    Private WithEvents ButtonGenerarClaveIVAleatorio As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
