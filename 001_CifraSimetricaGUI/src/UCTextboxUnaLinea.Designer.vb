<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCTextboxUnaLinea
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCTextboxUnaLinea))
        Me.PictureBoxMostrarAyuda = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBorrarContenido = New System.Windows.Forms.PictureBox()
        Me.TextBoxEntrada = New CifraSimetricaGUI.UCTextBoxControlBasico()
        CType(Me.PictureBoxMostrarAyuda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBorrarContenido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxMostrarAyuda
        '
        Me.PictureBoxMostrarAyuda.Image = CType(resources.GetObject("PictureBoxMostrarAyuda.Image"), System.Drawing.Image)
        Me.PictureBoxMostrarAyuda.Location = New System.Drawing.Point(54, 39)
        Me.PictureBoxMostrarAyuda.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxMostrarAyuda.Name = "PictureBoxMostrarAyuda"
        Me.PictureBoxMostrarAyuda.Size = New System.Drawing.Size(15, 15)
        Me.PictureBoxMostrarAyuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxMostrarAyuda.TabIndex = 37
        Me.PictureBoxMostrarAyuda.TabStop = False
        '
        'PictureBoxBorrarContenido
        '
        Me.PictureBoxBorrarContenido.Image = CType(resources.GetObject("PictureBoxBorrarContenido.Image"), System.Drawing.Image)
        Me.PictureBoxBorrarContenido.Location = New System.Drawing.Point(12, 39)
        Me.PictureBoxBorrarContenido.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxBorrarContenido.Name = "PictureBoxBorrarContenido"
        Me.PictureBoxBorrarContenido.Size = New System.Drawing.Size(16, 16)
        Me.PictureBoxBorrarContenido.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxBorrarContenido.TabIndex = 38
        Me.PictureBoxBorrarContenido.TabStop = False
        '
        'TextBoxEntrada
        '
        Me.TextBoxEntrada.AllowDrop = True
        Me.TextBoxEntrada.Location = New System.Drawing.Point(12, 16)
        Me.TextBoxEntrada.Name = "TextBoxEntrada"
        Me.TextBoxEntrada.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxEntrada.TabIndex = 0
        Me.TextBoxEntrada.Ztext = ""
        '
        'UCTextboxUnaLinea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBoxBorrarContenido)
        Me.Controls.Add(Me.PictureBoxMostrarAyuda)
        Me.Controls.Add(Me.TextBoxEntrada)
        Me.Name = "UCTextboxUnaLinea"
        Me.Size = New System.Drawing.Size(123, 67)
        CType(Me.PictureBoxMostrarAyuda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBorrarContenido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents PictureBoxMostrarAyuda As System.Windows.Forms.PictureBox
    Private WithEvents TextBoxEntrada As UCTextBoxControlBasico
    Friend WithEvents PictureBoxBorrarContenido As System.Windows.Forms.PictureBox

End Class
