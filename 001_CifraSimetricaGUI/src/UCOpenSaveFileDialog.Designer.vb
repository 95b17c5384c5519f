<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCOpenSaveFileDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCOpenSaveFileDialog))
        Me.LabelTitulo = New System.Windows.Forms.Label()
        Me.ContextMenuStripBuscarFichero = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeshacerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CortarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PegarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SeleccionarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiarTodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComprobarLaExistenciaDeDirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBoxMostrarAyuda = New System.Windows.Forms.PictureBox()
        Me.PictureBoxOpenFichero = New System.Windows.Forms.PictureBox()
        Me.PictureBoxBorrarContenido = New System.Windows.Forms.PictureBox()
        Me.TextBoxEntrada = New CifraSimetricaGUI.UCTextBoxControlBasico()
        Me.PictureBoxSaveFichero = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStripBuscarFichero.SuspendLayout()
        CType(Me.PictureBoxMostrarAyuda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxOpenFichero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxBorrarContenido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSaveFichero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelTitulo
        '
        Me.LabelTitulo.AutoEllipsis = True
        Me.LabelTitulo.Location = New System.Drawing.Point(16, 15)
        Me.LabelTitulo.Name = "LabelTitulo"
        Me.LabelTitulo.Size = New System.Drawing.Size(103, 13)
        Me.LabelTitulo.TabIndex = 41
        Me.LabelTitulo.Text = LABEL_TITULO_TEXTO
        '
        'ContextMenuStripBuscarFichero
        '
        Me.ContextMenuStripBuscarFichero.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeshacerToolStripMenuItem, Me.ToolStripMenuItem4, Me.CortarToolStripMenuItem, Me.CopiarToolStripMenuItem, Me.PegarToolStripMenuItem, Me.BorrarTodoToolStripMenuItem, Me.ToolStripMenuItem1, Me.SeleccionarTodoToolStripMenuItem, Me.CopiarTodoToolStripMenuItem, Me.ToolStripMenuItem2, Me.ComprobarLaExistenciaDeDirToolStripMenuItem, Me.CrearElDirectorioSiNoExisteToolStripMenuItem, Me.ToolStripMenuItem5, Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem, Me.ToolStripMenuItem3, Me.AyudaToolStripMenuItem})
        Me.ContextMenuStripBuscarFichero.Name = "ContextMenuStripDelTextBox"
        Me.ContextMenuStripBuscarFichero.Size = New System.Drawing.Size(286, 342)
        '
        'DeshacerToolStripMenuItem
        '
        Me.DeshacerToolStripMenuItem.Image = CType(resources.GetObject("DeshacerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeshacerToolStripMenuItem.Name = "DeshacerToolStripMenuItem"
        Me.DeshacerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.DeshacerToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.DeshacerToolStripMenuItem.Text = "Deshacer"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(282, 6)
        '
        'CortarToolStripMenuItem
        '
        Me.CortarToolStripMenuItem.Image = CType(resources.GetObject("CortarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CortarToolStripMenuItem.Name = "CortarToolStripMenuItem"
        Me.CortarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CortarToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.CortarToolStripMenuItem.Text = "Cortar"
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Image = CType(resources.GetObject("CopiarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'PegarToolStripMenuItem
        '
        Me.PegarToolStripMenuItem.Image = CType(resources.GetObject("PegarToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PegarToolStripMenuItem.Name = "PegarToolStripMenuItem"
        Me.PegarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PegarToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.PegarToolStripMenuItem.Text = "Pegar"
        '
        'BorrarTodoToolStripMenuItem
        '
        Me.BorrarTodoToolStripMenuItem.Image = CType(resources.GetObject("BorrarTodoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BorrarTodoToolStripMenuItem.Name = "BorrarTodoToolStripMenuItem"
        Me.BorrarTodoToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.BorrarTodoToolStripMenuItem.Text = "Eliminar (Borrar todo)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(282, 6)
        '
        'SeleccionarTodoToolStripMenuItem
        '
        Me.SeleccionarTodoToolStripMenuItem.Image = CType(resources.GetObject("SeleccionarTodoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeleccionarTodoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SeleccionarTodoToolStripMenuItem.Name = "SeleccionarTodoToolStripMenuItem"
        Me.SeleccionarTodoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.SeleccionarTodoToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.SeleccionarTodoToolStripMenuItem.Text = "Seleccionar todo"
        '
        'CopiarTodoToolStripMenuItem
        '
        Me.CopiarTodoToolStripMenuItem.Image = CType(resources.GetObject("CopiarTodoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiarTodoToolStripMenuItem.ImageTransparentColor = System.Drawing.SystemColors.Control
        Me.CopiarTodoToolStripMenuItem.Name = "CopiarTodoToolStripMenuItem"
        Me.CopiarTodoToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopiarTodoToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.CopiarTodoToolStripMenuItem.Text = "Copiar Todo"
        Me.CopiarTodoToolStripMenuItem.ToolTipText = "Copiar todo el texto en el portapapeles"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(282, 6)
        '
        'ComprobarLaExistenciaDeDirToolStripMenuItem
        '
        Me.ComprobarLaExistenciaDeDirToolStripMenuItem.Image = CType(resources.GetObject("ComprobarLaExistenciaDeDirToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ComprobarLaExistenciaDeDirToolStripMenuItem.Name = "ComprobarLaExistenciaDeDirToolStripMenuItem"
        Me.ComprobarLaExistenciaDeDirToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.ComprobarLaExistenciaDeDirToolStripMenuItem.Text = "Comprobar la existencia de directorio"
        '
        'CrearElDirectorioSiNoExisteToolStripMenuItem
        '
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem.Image = CType(resources.GetObject("CrearElDirectorioSiNoExisteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem.Name = "CrearElDirectorioSiNoExisteToolStripMenuItem"
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.CrearElDirectorioSiNoExisteToolStripMenuItem.Text = "Crear el directorio (Si no existe)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(282, 6)
        '
        'ComprobarLaExistenciaDelFicheroToolStripMenuItem
        '
        Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem.Image = CType(resources.GetObject("ComprobarLaExistenciaDelFicheroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem.Name = "ComprobarLaExistenciaDelFicheroToolStripMenuItem"
        Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.ComprobarLaExistenciaDelFicheroToolStripMenuItem.Text = "Comprobar la existencia del fichero"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(282, 6)
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Image = CType(resources.GetObject("AyudaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(285, 28)
        Me.AyudaToolStripMenuItem.Text = "Ver la ayuda"
        '
        'PictureBoxMostrarAyuda
        '
        Me.PictureBoxMostrarAyuda.Image = CType(resources.GetObject("PictureBoxMostrarAyuda.Image"), System.Drawing.Image)
        Me.PictureBoxMostrarAyuda.Location = New System.Drawing.Point(89, 54)
        Me.PictureBoxMostrarAyuda.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxMostrarAyuda.Name = "PictureBoxMostrarAyuda"
        Me.PictureBoxMostrarAyuda.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxMostrarAyuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxMostrarAyuda.TabIndex = 44
        Me.PictureBoxMostrarAyuda.TabStop = False
        '
        'PictureBoxOpenFichero
        '
        Me.PictureBoxOpenFichero.Image = CType(resources.GetObject("PictureBoxOpenFichero.Image"), System.Drawing.Image)
        Me.PictureBoxOpenFichero.Location = New System.Drawing.Point(57, 54)
        Me.PictureBoxOpenFichero.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxOpenFichero.Name = "PictureBoxOpenFichero"
        Me.PictureBoxOpenFichero.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.PictureBoxOpenFichero.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxOpenFichero.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxOpenFichero.TabIndex = 45
        Me.PictureBoxOpenFichero.TabStop = False
        '
        'PictureBoxBorrarContenido
        '
        Me.PictureBoxBorrarContenido.Image = CType(resources.GetObject("PictureBoxBorrarContenido.Image"), System.Drawing.Image)
        Me.PictureBoxBorrarContenido.Location = New System.Drawing.Point(19, 54)
        Me.PictureBoxBorrarContenido.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxBorrarContenido.Name = "PictureBoxBorrarContenido"
        Me.PictureBoxBorrarContenido.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxBorrarContenido.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxBorrarContenido.TabIndex = 46
        Me.PictureBoxBorrarContenido.TabStop = False
        '
        'TextBoxEntrada
        '
        Me.TextBoxEntrada.AllowDrop = True
        Me.TextBoxEntrada.ContextMenuStrip = Me.ContextMenuStripBuscarFichero
        Me.TextBoxEntrada.Location = New System.Drawing.Point(19, 31)
        Me.TextBoxEntrada.Name = "TextBoxEntrada"
        Me.TextBoxEntrada.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxEntrada.TabIndex = 42
        Me.TextBoxEntrada.Ztext = ""
        '
        'PictureBoxSaveFichero
        '
        Me.PictureBoxSaveFichero.Image = CType(resources.GetObject("PictureBoxSaveFichero.Image"), System.Drawing.Image)
        Me.PictureBoxSaveFichero.Location = New System.Drawing.Point(57, 86)
        Me.PictureBoxSaveFichero.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBoxSaveFichero.Name = "PictureBoxSaveFichero"
        Me.PictureBoxSaveFichero.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.PictureBoxSaveFichero.Size = New System.Drawing.Size(20, 20)
        Me.PictureBoxSaveFichero.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBoxSaveFichero.TabIndex = 47
        Me.PictureBoxSaveFichero.TabStop = False
        '
        'UCEscogeNombreFichero
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBoxSaveFichero)
        Me.Controls.Add(Me.LabelTitulo)
        Me.Controls.Add(Me.PictureBoxBorrarContenido)
        Me.Controls.Add(Me.PictureBoxOpenFichero)
        Me.Controls.Add(Me.TextBoxEntrada)
        Me.Controls.Add(Me.PictureBoxMostrarAyuda)
        Me.Name = "UCEscogeNombreFichero"
        Me.Size = New System.Drawing.Size(132, 122)
        Me.ContextMenuStripBuscarFichero.ResumeLayout(False)
        CType(Me.PictureBoxMostrarAyuda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxOpenFichero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxBorrarContenido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSaveFichero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents LabelTitulo As System.Windows.Forms.Label
    Friend WithEvents DeshacerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CortarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PegarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BorrarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarTodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComprobarLaExistenciaDeDirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrearElDirectorioSiNoExisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComprobarLaExistenciaDelFicheroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PictureBoxMostrarAyuda As System.Windows.Forms.PictureBox
    Private WithEvents TextBoxEntrada As CifraSimetricaGUI.UCTextBoxControlBasico
    Private WithEvents ContextMenuStripBuscarFichero As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PictureBoxOpenFichero As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxBorrarContenido As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxSaveFichero As System.Windows.Forms.PictureBox

End Class
