<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcEscogeNombreFichero1 = New CifraSimetricaGUI.UCOpenSaveFileDialog()
        Me.SuspendLayout()
        '
        'UcEscogeNombreFichero1
        '
        Me.UcEscogeNombreFichero1.Location = New System.Drawing.Point(37, 59)
        Me.UcEscogeNombreFichero1.Name = "UcEscogeNombreFichero1"
        Me.UcEscogeNombreFichero1.Size = New System.Drawing.Size(132, 33)
        Me.UcEscogeNombreFichero1.TabIndex = 0
        Me.UcEscogeNombreFichero1.ZAvisarConSonidos = False
        Me.UcEscogeNombreFichero1.ZLabelTituloAutoSize = False
        Me.UcEscogeNombreFichero1.ZLabelTituloBackColor = System.Drawing.SystemColors.Control
        Me.UcEscogeNombreFichero1.ZLabelTituloForeColor = System.Drawing.SystemColors.ControlText
        Me.UcEscogeNombreFichero1.ZText = ""
        Me.UcEscogeNombreFichero1.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.UcEscogeNombreFichero1.ZTextBoxMaxLength = CType(32767, Short)
        Me.UcEscogeNombreFichero1.ZTextBoxReadOnly = False
        Me.UcEscogeNombreFichero1.ZValoresVaciosPermitidos = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.UcEscogeNombreFichero1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcEscogeNombreFichero1 As CifraSimetricaGUI.UCOpenSaveFileDialog
End Class
