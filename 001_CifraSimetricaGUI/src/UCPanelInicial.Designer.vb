<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UCPanelInicial
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCPanelInicial))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBoxVerbose = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 69)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(259, 276)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TextBoxVerbose
        '
        Me.TextBoxVerbose.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBoxVerbose.Location = New System.Drawing.Point(0, 0)
        Me.TextBoxVerbose.Multiline = True
        Me.TextBoxVerbose.Name = "TextBoxVerbose"
        Me.TextBoxVerbose.ReadOnly = True
        Me.TextBoxVerbose.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxVerbose.Size = New System.Drawing.Size(259, 69)
        Me.TextBoxVerbose.TabIndex = 2
        '
        'UCPanelInicial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBoxVerbose)
        Me.Name = "UCPanelInicial"
        Me.Size = New System.Drawing.Size(259, 345)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBoxVerbose As TextBox
End Class
