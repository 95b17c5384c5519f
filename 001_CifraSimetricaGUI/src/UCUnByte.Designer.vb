<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCUnByte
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
        Me.NumericUpDownHexadecimal = New System.Windows.Forms.NumericUpDown()
        Me.TextBoxUnCaracter = New System.Windows.Forms.TextBox()
        CType(Me.NumericUpDownHexadecimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NumericUpDownHexadecimal
        '
        Me.NumericUpDownHexadecimal.Hexadecimal = True
        Me.NumericUpDownHexadecimal.Location = New System.Drawing.Point(35, 1)
        Me.NumericUpDownHexadecimal.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownHexadecimal.Name = "NumericUpDownHexadecimal"
        Me.NumericUpDownHexadecimal.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownHexadecimal.TabIndex = 2
        Me.NumericUpDownHexadecimal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxUnCaracter
        '
        Me.TextBoxUnCaracter.Location = New System.Drawing.Point(1, 1)
        Me.TextBoxUnCaracter.Name = "TextBoxUnCaracter"
        Me.TextBoxUnCaracter.Size = New System.Drawing.Size(33, 20)
        Me.TextBoxUnCaracter.TabIndex = 3
        Me.TextBoxUnCaracter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UCUnByte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxUnCaracter)
        Me.Controls.Add(Me.NumericUpDownHexadecimal)
        Me.MaximumSize = New System.Drawing.Size(3090, 21)
        Me.MinimumSize = New System.Drawing.Size(83, 21)
        Me.Name = "UCUnByte"
        Me.Size = New System.Drawing.Size(83, 21)
        CType(Me.NumericUpDownHexadecimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDownHexadecimal As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBoxUnCaracter As System.Windows.Forms.TextBox

End Class
