Imports System.IO
Imports CifraSimetricaBiblioteca.Util.Byte
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaGUI.Util.Enumeraciones

''' <summary>
''' Control de usuario que gestiona información en hexadecimal 
''' para cifrar y descifrar en un algoritmo simétrico.
''' </summary>
''' <remarks></remarks>
Public Class UCKeysHexadecimal

    ''' <summary>
    ''' Inicializa la clase: los controles y enum en ComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Cargo las Ayudas para el Usario
        Me.AccionCargarAyuda()

        ' Puesta a cero
        Me._objmanejadoEnumCombo = New UtilEnumHelperComboBox(Of AlgoritmosCifradoSimetricoE)(Me.ComboBoxCifra)

    End Sub

    ''' <summary>
    ''' Llave utilizada en el proceso de cifrado/descifrado 
    ''' por lo tanto un dato sensible y secreto
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Key() As String
        Get
            ' This is the raw text of the box, with no hexadecimal check. Callers get exactly what
            ' the user typed or loaded.
            Return Me.TextBoxKey.Text
        End Get
    End Property

    ''' <summary>
    ''' Vector de inicialización utilizado en el proceso 
    ''' de cifrado/descifrado.
    ''' No tiene porque ser secreto
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IV() As String
        Get
            Return Me.TextBoxIV.Text
        End Get
    End Property

    ''' <summary>
    ''' This is created in the constructor after the help texts are loaded. AlgoritmoCifrado, Save,
    ''' Load and both generators all read the selected algorithm through it.
    ''' </summary>
    Private _objmanejadoEnumCombo As UtilEnumHelperComboBox(Of AlgoritmosCifradoSimetricoE)

    ''' <summary>
    ''' Algoritmo de Cifrado elegido por el usuario
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CLSCompliant(False)>
    Public ReadOnly Property AlgoritmoCifrado() As AlgoritmosCifradoSimetricoE
        Get
            Return Me._objmanejadoEnumCombo.GetValor()
        End Get
    End Property

    ''' <summary>
    ''' Información necesaria para gestionar el cifrado/descifrado simetrico
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ZComunicacionInformacion() As CifraSimetricaClave
        Try
            Return New CifraSimetricaClave(Me.AlgoritmoCifrado, Me.Key, Me.IV)
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Borra la información y devuelve el control a cómo estaba 
    ''' cuando fue creado
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()

        ' Limpio los TextBox
        Me.TextBoxIV.ZClear()
        ' Setting SelectedIndex to 0 requires the combo box to hold at least one item. An empty
        ' list throws ArgumentOutOfRangeException here.
        Me.TextBoxKey.ZClear()
        ' Limpio el combo
        Me.ComboBoxCifra.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Cuando cambia la Cifra en el ComboBox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionComboBoxCifraSelectedIndexChanged()

        Dim ignoreCase As Boolean = True
        Dim valor As AlgoritmosCifradoSimetricoE
        Dim mensajeError As String = String.Empty
        UtilEnumHelper.TryParse(Of AlgoritmosCifradoSimetricoE)(Me.ComboBoxCifra.SelectedItem.ToString(), ignoreCase, valor, mensajeError)

    End Sub

    ''' <summary>
    ''' Cuando se presiona el botón generar Key
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionButtonGenerarKey()

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Using frm As New GenerarClavesDialog()
                ' Pongo el Dialogo Oculto
                frm.Visible = False

                ' The current key text goes to the dialog along with the algorithm, so the dialog
                ' can start from the existing value.
                frm.ZMoverDatosToDialog(Me.AlgoritmoCifrado, Me.TextBoxKey.Text, ETrabajoRealizar.GenerarClave)
                ' Only OK replaces the key. Cancel or closing the dialog leaves the box as it was.
                If (frm.ShowDialog() = DialogResult.OK) Then

                    Me.TextBoxKey.Text = frm.ZGetResultadoHexadecimal()

                End If

            End Using

        Catch ex As Exception
            ' Errors are caught here and shown beside the cipher selector, so the caller's own
            ' catch never sees them.
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Cuando se presiona el botón generar IV
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionGenerarIV()
        Try

            Using frm As New GenerarClavesDialog()
                ' Pongo el Dialogo Oculto
                frm.Visible = False

                ' This is the same flow as the key dialog, but it works on the IV box and asks the
                ' dialog for an IV.
                frm.ZMoverDatosToDialog(Me.AlgoritmoCifrado, Me.TextBoxIV.Text, ETrabajoRealizar.GenerarIV)
                If (frm.ShowDialog() = DialogResult.OK) Then

                    Me.TextBoxIV.Text = frm.ZGetResultadoHexadecimal()

                End If

            End Using

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Monta la ayuda de los botones de este control
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionCargarAyuda()

        ' IV
        Dim sb As New Text.StringBuilder
        sb.AppendLine("IV (Vector de inicialización)")
        sb.AppendLine("Esta cadena se utiliza para empezar cada proceso de encriptación. ")
        sb.AppendLine("Para cifrar cada bloque del texto, el algoritmo de cifrado ")
        sb.AppendLine("mezcla (de alguna forma)  la clave y el bloque anterior, ")
        sb.AppendLine("y usa la mezcla para cifrar el bloque.  ")
        sb.AppendLine("Esto funciona con todos los bloques del texto excepto con el ")
        sb.AppendLine("primero porque no existe ningún bloque anterior (evidentemente).")
        sb.AppendLine("Para este único caso se usa el vector de inicialización  que hace")
        sb.AppendLine("las funciones de bloque anterior para el premier bloque de texto.")
        sb.AppendLine("Un error común es utilizar la misma cadena de inicialización en ")
        sb.AppendLine("todas las encriptaciones. En ese caso, el resultado de las ")
        sb.AppendLine("encriptaciones es similar, pudiendo ahorrarle mucho trabajo a un   ")
        sb.AppendLine("hacker en el desciframiento de los datos. ")
        Me.TextBoxIV.ZBotonAyudaTextoEmergente = sb.ToString()

        ' Key
        sb = New Text.StringBuilder
        sb.AppendLine("Key (llave) ")
        sb.AppendLine("Esta es la principal información para encriptar y desencriptar en ")
        sb.AppendLine("los algoritmos simétricos. Toda la seguridad del sistema depende ")
        sb.AppendLine("de dónde esté esta llave, cómo esté compuesta y quién tiene acceso. ")
        sb.AppendLine("El largo de las llaves depende del algoritmo. ")
        Me.TextBoxKey.ZBotonAyudaTextoEmergente = sb.ToString()

        ' Libero
        sb = Nothing

    End Sub

    ''' <summary>
    ''' Pulsación al botón Load
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionBotonLoad()
        Dim objMenuArchivo As New MenuArchivo()
        ' The file is read by position, not by label, so this sequence must stay in step with the
        ' nine lines written by AccionBotonSave. Adding, removing or reordering a line there
        ' shifts every value read here.
        Dim stringEntrada As String = objMenuArchivo.Accion_ArchivoAbrir()
        Using reader As New StringReader(stringEntrada)

            Dim linea As String
            Dim enumString As String

            Try

                ' Deja tiempo a que se repinte
                Application.DoEvents()

                ' Leo
                ' Leo las cabeceras y las fechas sin tratarlas
                linea = reader.ReadLine() ' Claves:
                ' Both date lines are read only to skip them, so their culture-dependent format
                ' never affects loading.
                linea = reader.ReadLine() ' FECHA (UTC)  :...
                linea = reader.ReadLine() ' FECHA (Local) 
                linea = reader.ReadLine() ' Algoritmo Cifrado
                ' This is the enum name that AccionBotonSave writes with ToString. Renaming an
                ' enum member makes files saved earlier name a value that no longer exists.
                enumString = reader.ReadLine() ' Nombre del algoritmo
                Me._objmanejadoEnumCombo.SetValor(enumString)

                linea = reader.ReadLine() ' Clave
                linea = reader.ReadLine() ' valor de la clave
                Me.TextBoxKey.Text = linea

                linea = reader.ReadLine() ' IV
                linea = reader.ReadLine() ' valor del IV
                Me.TextBoxIV.Text = linea

            Catch ex As Exception
                Throw
            Finally
                Application.DoEvents()
            End Try

        End Using

    End Sub

    ''' <summary>
    ''' Pulsación al botón Save
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionBotonSave()

        ' None means that no algorithm has been chosen. Key and IV generation, and the file
        ' itself, need a real algorithm.
        If (Me.AlgoritmoCifrado = AlgoritmosCifradoSimetricoE.None) Then

            Throw New ArgumentException("Es necesario elegir un algoritmo de cifrado")

        End If
        ' The key and IV are checked only for being non-empty, not for being valid hexadecimal.
        ' Whatever text the user typed is saved as it stands.
        If (Me.TextBoxKey.Text.Length() = 0) Then

            Throw New ArgumentException("Debe existir una clave de cifrado")

        End If
        If (Me.TextBoxIV.Text.Length() = 0) Then

            Throw New ArgumentException("Debe existir un vector de incialización")

        End If

        ' The current culture only shapes the two date lines. The algorithm name, key and IV are
        ' plain strings and come out the same in any locale.
        Using writer As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)

            writer.WriteLine("Claves: ")
            writer.WriteLine("FECHA (UTC)  : " + Date.Now.ToUniversalTime.ToString())
            writer.WriteLine("FECHA (Local): " + Date.Now.ToLongDateString() + " a las " + Date.Now.ToLongTimeString() + " horas")
            writer.WriteLine("Algoritmo Cifrado")
            writer.WriteLine(Me.AlgoritmoCifrado.ToString)
            writer.WriteLine("Clave")
            writer.WriteLine(Me.Key)
            writer.WriteLine("IV (Vector inicializacion)")
            writer.WriteLine(Me.IV)

            writer.Flush()
            Dim objMenuArchivo As New MenuArchivo()
            ' At this point the whole text, key included, exists as one in-memory string. It goes
            ' to the save-as dialog only after the three checks above have passed.
            objMenuArchivo.Accion_ArchivoGuardarComo(writer.ToString())

        End Using

    End Sub

    ''' <summary>
    ''' Realiza todo el proceso de Generar una clave
    ''' de Cifra/Descifra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionButtonGenerarKeyAleatoria()

        Dim byteRandom As Byte()

        ' Genero un secuencia de bytes aleatra
        byteRandom = CifraSimetricaClave.GenerateKey(Me.AlgoritmoCifrado)
        ' The byte count comes from the algorithm selected at this moment. Changing the algorithm
        ' afterwards does not regenerate or clear the key, so the key can end up sized for a
        ' different cipher.
        Me.TextBoxKey.Text = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(byteRandom)

    End Sub

    ''' <summary>
    ''' Realiza todo el proceso de Generar un IV
    ''' Aleatorio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AccionButtonGenerarIVAleatorio()

        Dim byteRandom As Byte()

        ' Genero un secuencia de bytes aleatra
        byteRandom = CifraSimetricaClave.GenerateIV(Me.AlgoritmoCifrado)
        ' Like the random key, the IV length follows the algorithm selected now and is not updated
        ' when the selection changes.
        Me.TextBoxIV.Text = UtilConversionBytes.MatrizBytesToCadenaConNumerosHexadecimales(byteRandom)

    End Sub

#Region "Manejadores Controles"

    ''' <summary>
    ''' Each button handler clears the error first and then shows any exception message beside the
    ''' cipher selector. Only the error from the latest action stays visible, and no exception
    ''' leaves the control.
    ''' </summary>
    Private Sub ButtonGenerarKey_Click(sender As Object, e As System.EventArgs) Handles ButtonGenerarKey.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionButtonGenerarKey()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    Private Sub ButtonGenerarIV_Click(sender As Object, e As System.EventArgs) Handles ButtonGenerarIV.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionGenerarIV()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionBotonSave()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionBotonLoad()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try


    End Sub

    Private Sub ButtonGenerarKeyAleatoria_Click(sender As Object, e As EventArgs) Handles ButtonGenerarKeyAleatoria.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionButtonGenerarKeyAleatoria()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

    Private Sub ButtonGenerarIVAleatorio_Click(sender As Object, e As EventArgs) Handles ButtonGenerarIVAleatorio.Click

        Me.ErrorProvider1.SetError(Me.ComboBoxCifra, String.Empty)
        Try

            Me.AccionButtonGenerarIVAleatorio()

        Catch ex As Exception
            Me.ErrorProvider1.SetError(Me.ComboBoxCifra, ex.Message)
        End Try

    End Sub

#End Region

End Class
