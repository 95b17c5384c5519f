<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UCPortadaMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCPortadaMain))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonBorrar = New System.Windows.Forms.Button()
        Me.ButtonCifraTexto = New System.Windows.Forms.Button()
        Me.ButtonCifraFichero = New System.Windows.Forms.Button()
        Me.ButtonDescifraTexto = New System.Windows.Forms.Button()
        Me.ButtonDescifraFichero = New System.Windows.Forms.Button()
        Me.PanelSalida = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.UcKeysHexadecimal1 = New CifraSimetricaGUI.UCKeysHexadecimal()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSalida.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ButtonBorrar
        '
        Me.ButtonBorrar.Image = CType(resources.GetObject("ButtonBorrar.Image"), System.Drawing.Image)
        Me.ButtonBorrar.Location = New System.Drawing.Point(0, 251)
        Me.ButtonBorrar.Name = "ButtonBorrar"
        Me.ButtonBorrar.Size = New System.Drawing.Size(55, 54)
        Me.ButtonBorrar.TabIndex = 17
        Me.ButtonBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBorrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButtonBorrar, "Cerrar las operaciones de transformacion")
        Me.ButtonBorrar.UseVisualStyleBackColor = True
        '
        'ButtonCifraTexto
        '
        Me.ButtonCifraTexto.BackColor = System.Drawing.Color.Linen
        Me.ButtonCifraTexto.BackgroundImage = CType(resources.GetObject("ButtonCifraTexto.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCifraTexto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCifraTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCifraTexto.Location = New System.Drawing.Point(0, 35)
        Me.ButtonCifraTexto.Name = "ButtonCifraTexto"
        Me.ButtonCifraTexto.Size = New System.Drawing.Size(55, 54)
        Me.ButtonCifraTexto.TabIndex = 12
        Me.ButtonCifraTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonCifraTexto, "Cifrar un Texto")
        Me.ButtonCifraTexto.UseVisualStyleBackColor = False
        '
        'ButtonCifraFichero
        '
        Me.ButtonCifraFichero.BackColor = System.Drawing.Color.Azure
        Me.ButtonCifraFichero.BackgroundImage = CType(resources.GetObject("ButtonCifraFichero.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCifraFichero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCifraFichero.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCifraFichero.Location = New System.Drawing.Point(0, 143)
        Me.ButtonCifraFichero.Name = "ButtonCifraFichero"
        Me.ButtonCifraFichero.Size = New System.Drawing.Size(55, 54)
        Me.ButtonCifraFichero.TabIndex = 13
        Me.ButtonCifraFichero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonCifraFichero, "Cifrar un Fichero")
        Me.ButtonCifraFichero.UseVisualStyleBackColor = False
        '
        'ButtonDescifraTexto
        '
        Me.ButtonDescifraTexto.BackColor = System.Drawing.Color.Wheat
        Me.ButtonDescifraTexto.BackgroundImage = CType(resources.GetObject("ButtonDescifraTexto.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDescifraTexto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDescifraTexto.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDescifraTexto.Location = New System.Drawing.Point(0, 89)
        Me.ButtonDescifraTexto.Name = "ButtonDescifraTexto"
        Me.ButtonDescifraTexto.Size = New System.Drawing.Size(55, 54)
        Me.ButtonDescifraTexto.TabIndex = 14
        Me.ButtonDescifraTexto.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonDescifraTexto, "Descifrar un Texto")
        Me.ButtonDescifraTexto.UseVisualStyleBackColor = False
        '
        'ButtonDescifraFichero
        '
        Me.ButtonDescifraFichero.BackColor = System.Drawing.Color.LightBlue
        Me.ButtonDescifraFichero.BackgroundImage = CType(resources.GetObject("ButtonDescifraFichero.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDescifraFichero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDescifraFichero.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonDescifraFichero.Location = New System.Drawing.Point(0, 197)
        Me.ButtonDescifraFichero.Name = "ButtonDescifraFichero"
        Me.ButtonDescifraFichero.Size = New System.Drawing.Size(55, 54)
        Me.ButtonDescifraFichero.TabIndex = 15
        Me.ButtonDescifraFichero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonDescifraFichero, "Descifrar un Fichero")
        Me.ButtonDescifraFichero.UseVisualStyleBackColor = False
        '
        'PanelSalida
        '
        Me.PanelSalida.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSalida.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PanelSalida.Controls.Add(Me.PictureBox1)
        Me.PanelSalida.Location = New System.Drawing.Point(61, 111)
        Me.PanelSalida.Name = "PanelSalida"
        Me.PanelSalida.Size = New System.Drawing.Size(286, 352)
        Me.PanelSalida.TabIndex = 16
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 233)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LabelTitulo
        '
        Me.LabelTitulo.BackColor = System.Drawing.Color.Khaki
        Me.LabelTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitulo.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitulo.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(353, 32)
        Me.LabelTitulo.TabIndex = 18
        Me.LabelTitulo.Text = "Cifrados Simetricos"
        Me.LabelTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UcKeysHexadecimal1
        '
        Me.UcKeysHexadecimal1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcKeysHexadecimal1.BackColor = System.Drawing.SystemColors.Control
        Me.UcKeysHexadecimal1.Location = New System.Drawing.Point(61, 35)
        Me.UcKeysHexadecimal1.MaximumSize = New System.Drawing.Size(3000, 70)
        Me.UcKeysHexadecimal1.MinimumSize = New System.Drawing.Size(0, 70)
        Me.UcKeysHexadecimal1.Name = "UcKeysHexadecimal1"
        Me.UcKeysHexadecimal1.Size = New System.Drawing.Size(286, 70)
        Me.UcKeysHexadecimal1.TabIndex = 0
        '
        'UCPortadaMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UcKeysHexadecimal1)
        Me.Controls.Add(Me.LabelTitulo)
        Me.Controls.Add(Me.ButtonBorrar)
        Me.Controls.Add(Me.ButtonCifraTexto)
        Me.Controls.Add(Me.ButtonCifraFichero)
        Me.Controls.Add(Me.PanelSalida)
        Me.Controls.Add(Me.ButtonDescifraTexto)
        Me.Controls.Add(Me.ButtonDescifraFichero)
        Me.Name = "UCPortadaMain"
        Me.Size = New System.Drawing.Size(353, 475)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSalida.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents ButtonBorrar As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ButtonCifraTexto As Button
    Friend WithEvents ButtonCifraFichero As Button
    Friend WithEvents PanelSalida As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ButtonDescifraTexto As Button
    Friend WithEvents ButtonDescifraFichero As Button
    Friend WithEvents LabelTitulo As Label
    Friend WithEvents UcKeysHexadecimal1 As UCKeysHexadecimal
End Class
