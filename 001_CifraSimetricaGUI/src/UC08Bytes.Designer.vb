<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC08Bytes
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.TextBoxEntrarCaracteres = New System.Windows.Forms.TextBox()
        Me.TextBoxResultado = New System.Windows.Forms.TextBox()
        Me.UcUnByte01 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte08 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte02 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte07 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte03 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte06 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte04 = New CifraSimetricaGUI.UCUnByte()
        Me.UcUnByte05 = New CifraSimetricaGUI.UCUnByte()
        Me.SuspendLayout()
        '
        'TextBoxEntrarCaracteres
        '
        Me.TextBoxEntrarCaracteres.Font = New System.Drawing.Font("Consolas", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEntrarCaracteres.Location = New System.Drawing.Point(2, 0)
        Me.TextBoxEntrarCaracteres.MaxLength = 8
        Me.TextBoxEntrarCaracteres.Name = "TextBoxEntrarCaracteres"
        Me.TextBoxEntrarCaracteres.Size = New System.Drawing.Size(83, 18)
        Me.TextBoxEntrarCaracteres.TabIndex = 11
        '
        'TextBoxResultado
        '
        Me.TextBoxResultado.Font = New System.Drawing.Font("Consolas", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxResultado.Location = New System.Drawing.Point(2, 194)
        Me.TextBoxResultado.Name = "TextBoxResultado"
        Me.TextBoxResultado.ReadOnly = True
        Me.TextBoxResultado.Size = New System.Drawing.Size(83, 18)
        Me.TextBoxResultado.TabIndex = 10
        '
        'UcUnByte01
        '
        Me.UcUnByte01.Location = New System.Drawing.Point(2, 18)
        Me.UcUnByte01.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte01.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte01.Name = "UcUnByte01"
        Me.UcUnByte01.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte01.TabIndex = 1
        Me.UcUnByte01.Value = 0
        Me.UcUnByte01.ValueComoByte = CType(0, Byte)
        Me.UcUnByte01.ValueComoCaracter = ""
        Me.UcUnByte01.ValueComoHexadecimal = "00"
        '
        'UcUnByte08
        '
        Me.UcUnByte08.Location = New System.Drawing.Point(2, 172)
        Me.UcUnByte08.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte08.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte08.Name = "UcUnByte08"
        Me.UcUnByte08.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte08.TabIndex = 9
        Me.UcUnByte08.Value = 0
        Me.UcUnByte08.ValueComoByte = CType(0, Byte)
        Me.UcUnByte08.ValueComoCaracter = ""
        Me.UcUnByte08.ValueComoHexadecimal = "00"
        '
        'UcUnByte02
        '
        Me.UcUnByte02.Location = New System.Drawing.Point(2, 40)
        Me.UcUnByte02.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte02.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte02.Name = "UcUnByte02"
        Me.UcUnByte02.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte02.TabIndex = 3
        Me.UcUnByte02.Value = 0
        Me.UcUnByte02.ValueComoByte = CType(0, Byte)
        Me.UcUnByte02.ValueComoCaracter = ""
        Me.UcUnByte02.ValueComoHexadecimal = "00"
        '
        'UcUnByte07
        '
        Me.UcUnByte07.Location = New System.Drawing.Point(2, 150)
        Me.UcUnByte07.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte07.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte07.Name = "UcUnByte07"
        Me.UcUnByte07.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte07.TabIndex = 8
        Me.UcUnByte07.Value = 0
        Me.UcUnByte07.ValueComoByte = CType(0, Byte)
        Me.UcUnByte07.ValueComoCaracter = ""
        Me.UcUnByte07.ValueComoHexadecimal = "00"
        '
        'UcUnByte03
        '
        Me.UcUnByte03.Location = New System.Drawing.Point(2, 62)
        Me.UcUnByte03.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte03.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte03.Name = "UcUnByte03"
        Me.UcUnByte03.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte03.TabIndex = 4
        Me.UcUnByte03.Value = 0
        Me.UcUnByte03.ValueComoByte = CType(0, Byte)
        Me.UcUnByte03.ValueComoCaracter = ""
        Me.UcUnByte03.ValueComoHexadecimal = "00"
        '
        'UcUnByte06
        '
        Me.UcUnByte06.Location = New System.Drawing.Point(2, 128)
        Me.UcUnByte06.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte06.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte06.Name = "UcUnByte06"
        Me.UcUnByte06.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte06.TabIndex = 7
        Me.UcUnByte06.Value = 0
        Me.UcUnByte06.ValueComoByte = CType(0, Byte)
        Me.UcUnByte06.ValueComoCaracter = ""
        Me.UcUnByte06.ValueComoHexadecimal = "00"
        '
        'UcUnByte04
        '
        Me.UcUnByte04.Location = New System.Drawing.Point(2, 84)
        Me.UcUnByte04.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte04.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte04.Name = "UcUnByte04"
        Me.UcUnByte04.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte04.TabIndex = 5
        Me.UcUnByte04.Value = 0
        Me.UcUnByte04.ValueComoByte = CType(0, Byte)
        Me.UcUnByte04.ValueComoCaracter = ""
        Me.UcUnByte04.ValueComoHexadecimal = "00"
        '
        'UcUnByte05
        '
        Me.UcUnByte05.Location = New System.Drawing.Point(2, 106)
        Me.UcUnByte05.MaximumSize = New System.Drawing.Size(3090, 22)
        Me.UcUnByte05.MinimumSize = New System.Drawing.Size(83, 21)
        Me.UcUnByte05.Name = "UcUnByte05"
        Me.UcUnByte05.Size = New System.Drawing.Size(83, 21)
        Me.UcUnByte05.TabIndex = 6
        Me.UcUnByte05.Value = 0
        Me.UcUnByte05.ValueComoByte = CType(0, Byte)
        Me.UcUnByte05.ValueComoCaracter = ""
        Me.UcUnByte05.ValueComoHexadecimal = "00"
        '
        'UC08Bytes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TextBoxEntrarCaracteres)
        Me.Controls.Add(Me.TextBoxResultado)
        Me.Controls.Add(Me.UcUnByte01)
        Me.Controls.Add(Me.UcUnByte08)
        Me.Controls.Add(Me.UcUnByte02)
        Me.Controls.Add(Me.UcUnByte07)
        Me.Controls.Add(Me.UcUnByte03)
        Me.Controls.Add(Me.UcUnByte06)
        Me.Controls.Add(Me.UcUnByte04)
        Me.Controls.Add(Me.UcUnByte05)
        Me.MaximumSize = New System.Drawing.Size(86, 213)
        Me.MinimumSize = New System.Drawing.Size(86, 194)
        Me.Name = "UC08Bytes"
        Me.Size = New System.Drawing.Size(86, 194)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcUnByte01 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte02 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte03 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte04 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte05 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte06 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte07 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents UcUnByte08 As CifraSimetricaGUI.UCUnByte
    Friend WithEvents TextBoxResultado As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEntrarCaracteres As TextBox
End Class
