<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCPanelCifraFichero
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If _objClaves IsNot Nothing AndAlso Not _objClaves.IsDisposed Then

                _objClaves.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCPanelCifraFichero))
        Me.GroupBoxCifrarTexto = New System.Windows.Forms.GroupBox()
        Me.ButtonTextoObservacionesBorrar = New System.Windows.Forms.Button()
        Me.ButtonCifraFichero = New System.Windows.Forms.Button()
        Me.UcEscogeNombreFicheroCifrado = New CifraSimetricaGUI.UCOpenSaveFileDialog()
        Me.UcEscogeNombreFicheroClaro = New CifraSimetricaGUI.UCOpenSaveFileDialog()
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.ButtonHacerOperacion = New System.Windows.Forms.Button()
        Me.CheckBoxComprobarDescifrado = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TextBoxComprobacion = New System.Windows.Forms.TextBox()
        Me.TextBoxTextoObservaciones = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBoxCifrarTexto.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBoxCifrarTexto
        '
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonTextoObservacionesBorrar)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonCifraFichero)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.UcEscogeNombreFicheroCifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.UcEscogeNombreFicheroClaro)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.LabelTitulo)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ButtonHacerOperacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.CheckBoxComprobarDescifrado)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxComprobacion)
        Me.GroupBoxCifrarTexto.Controls.Add(Me.TextBoxTextoObservaciones)
        Me.GroupBoxCifrarTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxCifrarTexto.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxCifrarTexto.Name = "GroupBoxCifrarTexto"
        Me.GroupBoxCifrarTexto.Size = New System.Drawing.Size(305, 373)
        Me.GroupBoxCifrarTexto.TabIndex = 9
        Me.GroupBoxCifrarTexto.TabStop = False
        '
        'ButtonTextoObservacionesBorrar
        '
        Me.ButtonTextoObservacionesBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonTextoObservacionesBorrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonTextoObservacionesBorrar.Image = CType(resources.GetObject("ButtonTextoObservacionesBorrar.Image"), System.Drawing.Image)
        Me.ButtonTextoObservacionesBorrar.Location = New System.Drawing.Point(274, 158)
        Me.ButtonTextoObservacionesBorrar.Name = "ButtonTextoObservacionesBorrar"
        Me.ButtonTextoObservacionesBorrar.Size = New System.Drawing.Size(23, 23)
        Me.ButtonTextoObservacionesBorrar.TabIndex = 47
        Me.ButtonTextoObservacionesBorrar.UseVisualStyleBackColor = True
        '
        'ButtonCifraFichero
        '
        Me.ButtonCifraFichero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCifraFichero.BackColor = System.Drawing.Color.Azure
        Me.ButtonCifraFichero.BackgroundImage = CType(resources.GetObject("ButtonCifraFichero.BackgroundImage"), System.Drawing.Image)
        Me.ButtonCifraFichero.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCifraFichero.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonCifraFichero.Location = New System.Drawing.Point(238, 9)
        Me.ButtonCifraFichero.Name = "ButtonCifraFichero"
        Me.ButtonCifraFichero.Size = New System.Drawing.Size(65, 65)
        Me.ButtonCifraFichero.TabIndex = 46
        Me.ButtonCifraFichero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.ButtonCifraFichero, "Cifrar un Fichero")
        Me.ButtonCifraFichero.UseVisualStyleBackColor = False
        '
        'UcEscogeNombreFicheroCifrado
        '
        Me.UcEscogeNombreFicheroCifrado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcEscogeNombreFicheroCifrado.Location = New System.Drawing.Point(16, 119)
        Me.UcEscogeNombreFicheroCifrado.Name = "UcEscogeNombreFicheroCifrado"
        Me.UcEscogeNombreFicheroCifrado.Size = New System.Drawing.Size(285, 33)
        Me.UcEscogeNombreFicheroCifrado.TabIndex = 45
        Me.UcEscogeNombreFicheroCifrado.ZAvisarConSonidos = False
        Me.UcEscogeNombreFicheroCifrado.ZLabelTituloAutoSize = False
        Me.UcEscogeNombreFicheroCifrado.ZLabelTituloBackColor = System.Drawing.SystemColors.Control
        Me.UcEscogeNombreFicheroCifrado.ZLabelTituloForeColor = System.Drawing.SystemColors.ControlText
        Me.UcEscogeNombreFicheroCifrado.ZLabelTituloTexto = "Nombre de fichero cifrado"
        Me.UcEscogeNombreFicheroCifrado.ZOperacionFileDialog = CifraSimetricaGUI.UCOpenSaveFileDialog.EFileDialog.SaveFileDialog
        Me.UcEscogeNombreFicheroCifrado.ZText = ""
        Me.UcEscogeNombreFicheroCifrado.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.UcEscogeNombreFicheroCifrado.ZTextBoxMaxLength = 32767
        Me.UcEscogeNombreFicheroCifrado.ZTextBoxReadOnly = False
        Me.UcEscogeNombreFicheroCifrado.ZValoresVaciosPermitidos = True
        '
        'UcEscogeNombreFicheroClaro
        '
        Me.UcEscogeNombreFicheroClaro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcEscogeNombreFicheroClaro.Location = New System.Drawing.Point(16, 80)
        Me.UcEscogeNombreFicheroClaro.Name = "UcEscogeNombreFicheroClaro"
        Me.UcEscogeNombreFicheroClaro.Size = New System.Drawing.Size(285, 33)
        Me.UcEscogeNombreFicheroClaro.TabIndex = 44
        Me.UcEscogeNombreFicheroClaro.ZAvisarConSonidos = False
        Me.UcEscogeNombreFicheroClaro.ZLabelTituloAutoSize = False
        Me.UcEscogeNombreFicheroClaro.ZLabelTituloBackColor = System.Drawing.SystemColors.Control
        Me.UcEscogeNombreFicheroClaro.ZLabelTituloForeColor = System.Drawing.SystemColors.ControlText
        Me.UcEscogeNombreFicheroClaro.ZLabelTituloTexto = "Nombre de fichero en claro"
        Me.UcEscogeNombreFicheroClaro.ZText = ""
        Me.UcEscogeNombreFicheroClaro.ZTextBoxBackColor = System.Drawing.SystemColors.Window
        Me.UcEscogeNombreFicheroClaro.ZTextBoxMaxLength = 32767
        Me.UcEscogeNombreFicheroClaro.ZTextBoxReadOnly = False
        Me.UcEscogeNombreFicheroClaro.ZValoresVaciosPermitidos = True
        '
        'LabelTitulo
        '
        Me.LabelTitulo.BackColor = System.Drawing.Color.LightGreen
        Me.LabelTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitulo.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitulo.Location = New System.Drawing.Point(3, 16)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(299, 23)
        Me.LabelTitulo.TabIndex = 10
        Me.LabelTitulo.Text = "Cifrar un fichero"
        Me.LabelTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonHacerOperacion
        '
        Me.ButtonHacerOperacion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonHacerOperacion.Location = New System.Drawing.Point(16, 344)
        Me.ButtonHacerOperacion.Name = "ButtonHacerOperacion"
        Me.ButtonHacerOperacion.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHacerOperacion.TabIndex = 10
        Me.ButtonHacerOperacion.Text = "Ejecutar"
        Me.ButtonHacerOperacion.UseVisualStyleBackColor = True
        '
        'CheckBoxComprobarDescifrado
        '
        Me.CheckBoxComprobarDescifrado.AutoSize = True
        Me.CheckBoxComprobarDescifrado.Location = New System.Drawing.Point(16, 56)
        Me.CheckBoxComprobarDescifrado.Name = "CheckBoxComprobarDescifrado"
        Me.CheckBoxComprobarDescifrado.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxComprobarDescifrado.TabIndex = 8
        Me.CheckBoxComprobarDescifrado.Text = "Comprobar el cifrado"
        Me.CheckBoxComprobarDescifrado.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 289)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(252, 23)
        Me.ProgressBar1.TabIndex = 7
        '
        'TextBoxComprobacion
        '
        Me.TextBoxComprobacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxComprobacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBoxComprobacion.Location = New System.Drawing.Point(16, 318)
        Me.TextBoxComprobacion.Name = "TextBoxComprobacion"
        Me.TextBoxComprobacion.ReadOnly = True
        Me.TextBoxComprobacion.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxComprobacion.TabIndex = 6
        '
        'TextBoxTextoObservaciones
        '
        Me.TextBoxTextoObservaciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTextoObservaciones.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxTextoObservaciones.Location = New System.Drawing.Point(16, 158)
        Me.TextBoxTextoObservaciones.Multiline = True
        Me.TextBoxTextoObservaciones.Name = "TextBoxTextoObservaciones"
        Me.TextBoxTextoObservaciones.ReadOnly = True
        Me.TextBoxTextoObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxTextoObservaciones.Size = New System.Drawing.Size(252, 125)
        Me.TextBoxTextoObservaciones.TabIndex = 4
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UCPanelCifraFichero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBoxCifrarTexto)
        Me.Name = "UCPanelCifraFichero"
        Me.Size = New System.Drawing.Size(305, 373)
        Me.GroupBoxCifrarTexto.ResumeLayout(False)
        Me.GroupBoxCifrarTexto.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxCifrarTexto As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonHacerOperacion As System.Windows.Forms.Button
    Friend WithEvents CheckBoxComprobarDescifrado As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBoxComprobacion As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTextoObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents LabelTitulo As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents UcEscogeNombreFicheroCifrado As UCOpenSaveFileDialog
    Friend WithEvents UcEscogeNombreFicheroClaro As UCOpenSaveFileDialog
    Friend WithEvents ButtonCifraFichero As System.Windows.Forms.Button
    Friend WithEvents ButtonTextoObservacionesBorrar As System.Windows.Forms.Button

End Class
