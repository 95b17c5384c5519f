<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.VentanaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiempreVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerramientasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BocDeNotasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NavegadorPorDefectoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BorrarFormularioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MusicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnaPopovićNavajoMoonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarwinDeezDnaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReginaSpektorBetterVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriptografíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriptografíaSimétricaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClavecriptografíaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VectorDeInicializaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedEncryptionStandardAESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataEncryptionStandardDESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RC5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RijndaelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TripleDESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.BlowfishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.CriptoanálisisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.HashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncionHashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecureHashAlgorithmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MD5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContenidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoporteTécnicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfromarDeUnBUGOMejoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UcPortadaMain1 = New CifraSimetricaGUI.UCPortadaMain()
        Me.UcStatusStrip1 = New CifraSimetricaGUI.UCStatusStrip()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.CadetBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.VentanaToolStripMenuItem, Me.HerramientasToolStripMenuItem, Me.DemoToolStripMenuItem, Me.MusicaToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(442, 24)
        Me.MenuStrip1.TabIndex = 29
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.ToolStripMenuItem4, Me.SalirToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NuevoToolStripMenuItem.Text = "&Nuevo"
        Me.NuevoToolStripMenuItem.ToolTipText = "Trabajar con un nuevo fichero. Se borran los cuadros de texto"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(149, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        Me.SalirToolStripMenuItem.ToolTipText = "Cerrar el programa"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(149, 6)
        '
        'VentanaToolStripMenuItem
        '
        Me.VentanaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SiempreVisibleToolStripMenuItem})
        Me.VentanaToolStripMenuItem.Name = "VentanaToolStripMenuItem"
        Me.VentanaToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.VentanaToolStripMenuItem.Text = "&Ventana"
        '
        'SiempreVisibleToolStripMenuItem
        '
        Me.SiempreVisibleToolStripMenuItem.Name = "SiempreVisibleToolStripMenuItem"
        Me.SiempreVisibleToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SiempreVisibleToolStripMenuItem.Text = "&Siempre Visible"
        '
        'HerramientasToolStripMenuItem
        '
        Me.HerramientasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CalculadoraToolStripMenuItem, Me.BocDeNotasToolStripMenuItem, Me.NavegadorPorDefectoToolStripMenuItem, Me.ToolStripMenuItem3, Me.BorrarFormularioToolStripMenuItem, Me.ToolStripMenuItem5})
        Me.HerramientasToolStripMenuItem.Name = "HerramientasToolStripMenuItem"
        Me.HerramientasToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.HerramientasToolStripMenuItem.Text = "&Herramientas"
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CalculadoraToolStripMenuItem.Text = "&Calculadora"
        Me.CalculadoraToolStripMenuItem.ToolTipText = "Abrir la calculadora"
        '
        'BocDeNotasToolStripMenuItem
        '
        Me.BocDeNotasToolStripMenuItem.Name = "BocDeNotasToolStripMenuItem"
        Me.BocDeNotasToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.BocDeNotasToolStripMenuItem.Text = "&Boc de Notas"
        Me.BocDeNotasToolStripMenuItem.ToolTipText = "Abrir el bloc de notas [NotePad]"
        '
        'NavegadorPorDefectoToolStripMenuItem
        '
        Me.NavegadorPorDefectoToolStripMenuItem.Name = "NavegadorPorDefectoToolStripMenuItem"
        Me.NavegadorPorDefectoToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.NavegadorPorDefectoToolStripMenuItem.Text = "Navegador por defecto"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(193, 6)
        '
        'BorrarFormularioToolStripMenuItem
        '
        Me.BorrarFormularioToolStripMenuItem.Name = "BorrarFormularioToolStripMenuItem"
        Me.BorrarFormularioToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.BorrarFormularioToolStripMenuItem.Text = "Borrar &Formulario"
        Me.BorrarFormularioToolStripMenuItem.ToolTipText = "Borrar el contenido del formulario"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(193, 6)
        '
        'DemoToolStripMenuItem
        '
        Me.DemoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrimeraToolStripMenuItem})
        Me.DemoToolStripMenuItem.Name = "DemoToolStripMenuItem"
        Me.DemoToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.DemoToolStripMenuItem.Text = "Demo"
        '
        'PrimeraToolStripMenuItem
        '
        Me.PrimeraToolStripMenuItem.Name = "PrimeraToolStripMenuItem"
        Me.PrimeraToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrimeraToolStripMenuItem.Text = "Primera"
        '
        'MusicaToolStripMenuItem
        '
        Me.MusicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnaPopovićNavajoMoonToolStripMenuItem, Me.DarwinDeezDnaToolStripMenuItem, Me.BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem, Me.ReginaSpektorBetterVideoToolStripMenuItem})
        Me.MusicaToolStripMenuItem.Name = "MusicaToolStripMenuItem"
        Me.MusicaToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.MusicaToolStripMenuItem.Text = "Musica"
        '
        'AnaPopovićNavajoMoonToolStripMenuItem
        '
        Me.AnaPopovićNavajoMoonToolStripMenuItem.Name = "AnaPopovićNavajoMoonToolStripMenuItem"
        Me.AnaPopovićNavajoMoonToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.AnaPopovićNavajoMoonToolStripMenuItem.Text = "Ana Popović - Navajo Moon"
        '
        'DarwinDeezDnaToolStripMenuItem
        '
        Me.DarwinDeezDnaToolStripMenuItem.Name = "DarwinDeezDnaToolStripMenuItem"
        Me.DarwinDeezDnaToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.DarwinDeezDnaToolStripMenuItem.Text = "Darwin Deez - dna"
        '
        'BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem
        '
        Me.BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem.Name = "BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem"
        Me.BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem.Text = "BISHOP ALLEN - The Ancient Common Sense of Things"
        '
        'ReginaSpektorBetterVideoToolStripMenuItem
        '
        Me.ReginaSpektorBetterVideoToolStripMenuItem.Name = "ReginaSpektorBetterVideoToolStripMenuItem"
        Me.ReginaSpektorBetterVideoToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.ReginaSpektorBetterVideoToolStripMenuItem.Text = "Regina Spektor - Better (Video) "
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator1, Me.ContenidoToolStripMenuItem, Me.SoporteTécnicoToolStripMenuItem, Me.ToolStripMenuItem1, Me.InfromarDeUnBUGOMejoraToolStripMenuItem, Me.ToolStripMenuItem2, Me.AcercaDeToolStripMenuItem})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.AyudaToolStripMenuItem.Text = "&Ayuda"
        Me.AyudaToolStripMenuItem.ToolTipText = "I"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CriptografíaToolStripMenuItem, Me.CriptografíaSimétricaToolStripMenuItem, Me.ClavecriptografíaToolStripMenuItem, Me.VectorDeInicializaciónToolStripMenuItem, Me.AdvancedEncryptionStandardAESToolStripMenuItem, Me.DataEncryptionStandardDESToolStripMenuItem, Me.RC5ToolStripMenuItem, Me.RijndaelToolStripMenuItem, Me.TripleDESToolStripMenuItem, Me.ToolStripMenuItem10, Me.BlowfishToolStripMenuItem, Me.InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem, Me.ToolStripMenuItem9, Me.CriptoanálisisToolStripMenuItem, Me.ToolStripMenuItem7, Me.HashToolStripMenuItem, Me.FuncionHashToolStripMenuItem, Me.SecureHashAlgorithmToolStripMenuItem, Me.MD5ToolStripMenuItem, Me.ToolStripMenuItem11})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(229, 22)
        Me.ToolStripMenuItem6.Text = "&Wikipedia"
        Me.ToolStripMenuItem6.ToolTipText = "Información sobre el algoritmo Hash en la wikipedia"
        '
        'CriptografíaToolStripMenuItem
        '
        Me.CriptografíaToolStripMenuItem.Name = "CriptografíaToolStripMenuItem"
        Me.CriptografíaToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.CriptografíaToolStripMenuItem.Text = "Criptografía"
        '
        'CriptografíaSimétricaToolStripMenuItem
        '
        Me.CriptografíaSimétricaToolStripMenuItem.Name = "CriptografíaSimétricaToolStripMenuItem"
        Me.CriptografíaSimétricaToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.CriptografíaSimétricaToolStripMenuItem.Text = "Criptografía simétrica"
        '
        'ClavecriptografíaToolStripMenuItem
        '
        Me.ClavecriptografíaToolStripMenuItem.Name = "ClavecriptografíaToolStripMenuItem"
        Me.ClavecriptografíaToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.ClavecriptografíaToolStripMenuItem.Text = "Clave (criptografía)"
        '
        'VectorDeInicializaciónToolStripMenuItem
        '
        Me.VectorDeInicializaciónToolStripMenuItem.Name = "VectorDeInicializaciónToolStripMenuItem"
        Me.VectorDeInicializaciónToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.VectorDeInicializaciónToolStripMenuItem.Text = "Vector de inicialización"
        '
        'AdvancedEncryptionStandardAESToolStripMenuItem
        '
        Me.AdvancedEncryptionStandardAESToolStripMenuItem.Name = "AdvancedEncryptionStandardAESToolStripMenuItem"
        Me.AdvancedEncryptionStandardAESToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.AdvancedEncryptionStandardAESToolStripMenuItem.Text = "Advanced Encryption Standard (AES)"
        '
        'DataEncryptionStandardDESToolStripMenuItem
        '
        Me.DataEncryptionStandardDESToolStripMenuItem.Name = "DataEncryptionStandardDESToolStripMenuItem"
        Me.DataEncryptionStandardDESToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.DataEncryptionStandardDESToolStripMenuItem.Text = "Data Encryption Standard (DES) "
        '
        'RC5ToolStripMenuItem
        '
        Me.RC5ToolStripMenuItem.Name = "RC5ToolStripMenuItem"
        Me.RC5ToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.RC5ToolStripMenuItem.Text = "RC5"
        '
        'RijndaelToolStripMenuItem
        '
        Me.RijndaelToolStripMenuItem.Name = "RijndaelToolStripMenuItem"
        Me.RijndaelToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.RijndaelToolStripMenuItem.Text = "Rijndael"
        '
        'TripleDESToolStripMenuItem
        '
        Me.TripleDESToolStripMenuItem.Name = "TripleDESToolStripMenuItem"
        Me.TripleDESToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.TripleDESToolStripMenuItem.Text = "Triple DES"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(323, 6)
        '
        'BlowfishToolStripMenuItem
        '
        Me.BlowfishToolStripMenuItem.Name = "BlowfishToolStripMenuItem"
        Me.BlowfishToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.BlowfishToolStripMenuItem.Text = "Blowfish"
        '
        'InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem
        '
        Me.InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem.Name = "InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem"
        Me.InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem.Text = "International Data Encryption Algorithm o IDEA "
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(323, 6)
        '
        'CriptoanálisisToolStripMenuItem
        '
        Me.CriptoanálisisToolStripMenuItem.Name = "CriptoanálisisToolStripMenuItem"
        Me.CriptoanálisisToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.CriptoanálisisToolStripMenuItem.Text = "Criptoanálisis"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(323, 6)
        '
        'HashToolStripMenuItem
        '
        Me.HashToolStripMenuItem.Name = "HashToolStripMenuItem"
        Me.HashToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.HashToolStripMenuItem.Text = "Hash"
        '
        'FuncionHashToolStripMenuItem
        '
        Me.FuncionHashToolStripMenuItem.Name = "FuncionHashToolStripMenuItem"
        Me.FuncionHashToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.FuncionHashToolStripMenuItem.Text = "Funcion Hash"
        '
        'SecureHashAlgorithmToolStripMenuItem
        '
        Me.SecureHashAlgorithmToolStripMenuItem.Name = "SecureHashAlgorithmToolStripMenuItem"
        Me.SecureHashAlgorithmToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.SecureHashAlgorithmToolStripMenuItem.Text = "Secure Hash Algorithm"
        '
        'MD5ToolStripMenuItem
        '
        Me.MD5ToolStripMenuItem.Name = "MD5ToolStripMenuItem"
        Me.MD5ToolStripMenuItem.Size = New System.Drawing.Size(326, 22)
        Me.MD5ToolStripMenuItem.Text = "MD5"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(323, 6)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(226, 6)
        '
        'ContenidoToolStripMenuItem
        '
        Me.ContenidoToolStripMenuItem.Name = "ContenidoToolStripMenuItem"
        Me.ContenidoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ContenidoToolStripMenuItem.Text = "&Contenido"
        '
        'SoporteTécnicoToolStripMenuItem
        '
        Me.SoporteTécnicoToolStripMenuItem.Name = "SoporteTécnicoToolStripMenuItem"
        Me.SoporteTécnicoToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SoporteTécnicoToolStripMenuItem.Text = "&Soporte técnico"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 6)
        '
        'InfromarDeUnBUGOMejoraToolStripMenuItem
        '
        Me.InfromarDeUnBUGOMejoraToolStripMenuItem.Name = "InfromarDeUnBUGOMejoraToolStripMenuItem"
        Me.InfromarDeUnBUGOMejoraToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.InfromarDeUnBUGOMejoraToolStripMenuItem.Text = "Infromar de un &BUG o mejora"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(226, 6)
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca &De.."
        '
        'UcPortadaMain1
        '
        Me.UcPortadaMain1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPortadaMain1.Location = New System.Drawing.Point(0, 24)
        Me.UcPortadaMain1.Name = "UcPortadaMain1"
        Me.UcPortadaMain1.Size = New System.Drawing.Size(442, 548)
        Me.UcPortadaMain1.TabIndex = 0
        '
        'UcStatusStrip1
        '
        Me.UcStatusStrip1.Location = New System.Drawing.Point(0, 572)
        Me.UcStatusStrip1.Name = "UcStatusStrip1"
        Me.UcStatusStrip1.Size = New System.Drawing.Size(442, 22)
        Me.UcStatusStrip1.TabIndex = 1
        Me.UcStatusStrip1.Text = "UcStatusStrip1"
        Me.UcStatusStrip1.ZAñoPartida = 2012
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 594)
        Me.Controls.Add(Me.UcPortadaMain1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.UcStatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMain"
        Me.Text = "FormMain"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UcPortadaMain1 As CifraSimetricaGUI.UCPortadaMain
    Friend WithEvents UcStatusStrip1 As CifraSimetricaGUI.UCStatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VentanaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiempreVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HerramientasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalculadoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BocDeNotasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NavegadorPorDefectoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BorrarFormularioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrimeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MusicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnaPopovićNavajoMoonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarwinDeezDnaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BISHOPALLENTheAncientCommonSenseOfThingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReginaSpektorBetterVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CriptografíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CriptografíaSimétricaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClavecriptografíaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VectorDeInicializaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedEncryptionStandardAESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataEncryptionStandardDESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RC5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RijndaelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TripleDESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlowfishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InternationalDataEncryptionAlgorithmOIDEAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CriptoanálisisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncionHashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecureHashAlgorithmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MD5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContenidoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoporteTécnicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfromarDeUnBUGOMejoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
