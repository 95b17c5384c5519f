' Lets the user pick a symmetric cipher algorithm from a combo box and type a key, then passes
' both to CifraSimetrica.AuxClaves.GetClaves to build a key object. The combo box is driven
' through an enum helper created in the constructor, and both the AlgoritmoCifrado property and
' the file loader go through that helper. Save writes a fixed line layout to a file through
' MenuArchivo, and Load reads that same layout back, so the two must change together. Each button
' handler clears the error provider, runs its action, and shows any exception message beside the
' combo box.
Imports CifraSimetricaBiblioteca.Util.Criptografia
Imports CifraSimetricaGUI.Util.Enumeraciones

Public Class UCKeysCadenaSimple
  ''' <summary>
  ''' Binds the algorithm enum to ComboBoxCifra. It stays Nothing until the constructor assigns it,
  ''' so AlgoritmoCifrado cannot be read or set before then.
  ''' </summary>
  Private _objmanejadoEnumCombo As UtilEnumHelperComboBox(Of CifraSimetrica.AlgoritmosCifradoSimetricoE)
  ''' <summary>
  ''' Written as the first line of a saved key file. Load rejects any input whose first line is not
  ''' exactly this text, including the trailing space.
  ''' </summary>
  Private Const TEXTO_LINEA_UNO As String = "Claves Simples: "

  Public Sub New()
    ' Llamada necesaria para el diseñador.
    InitializeComponent()
    AccionCargarAyuda()
    ' Created after InitializeComponent because the helper is given ComboBoxCifra, which must
    ' already exist.
    _objmanejadoEnumCombo = New UtilEnumHelperComboBox(Of CifraSimetrica.AlgoritmosCifradoSimetricoE)(ComboBoxCifra)
    ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
  End Sub

#Region "Properties"
#Region "Public"
  Public Property Key() As String
    Get
      Return TextBoxKey.Text
    End Get
    Set(ByVal value As String)
      TextBoxKey.Text = value
    End Set
  End Property

  <CLSCompliant(False)> _
  Public Property AlgoritmoCifrado() As CifraSimetrica.AlgoritmosCifradoSimetricoE
    Get
      Return _objmanejadoEnumCombo.GetValor
    End Get
    Set(ByVal value As CifraSimetrica.AlgoritmosCifradoSimetricoE)
      _objmanejadoEnumCombo.SetValor(value)
    End Set
  End Property
#End Region
#End Region

#Region "Methods"
#Region "Public"
  Public Function ZComunicacionInformacion() As CifraSimetrica.CifraSimetricaClave
    Try
      ' Any exception from building the key object is rethrown unchanged to the caller.
      Return CifraSimetrica.AuxClaves.GetClaves(AlgoritmoCifrado, Key)
    Catch ex As Exception
      Throw
    End Try
  End Function

  Public Sub Clear()
    TextBoxKey.ZClear()
    ' Resets the combo to its first listed item rather than to no selection, so the combo must
    ' contain at least one item.
    ComboBoxCifra.SelectedIndex = 0
  End Sub
#End Region

#Region "Accions"
  Private Sub AccionComboBoxCifraSelectedIndexChanged()
    Dim comprobarcomposicionInterna As Boolean = True
    Dim valor_aux As CifraSimetrica.AlgoritmosCifradoSimetricoE = Nothing
    Dim mensaje As String = String.Empty
    UtilEnumHelper.TryParse(Of CifraSimetrica.AlgoritmosCifradoSimetricoE)(ComboBoxCifra.SelectedItem.ToString, _
                                                                           comprobarcomposicionInterna, _
                                                                           valor_aux, _
                                                                           mensaje)
  End Sub

  Private Sub AccionButtonGenerarKey()
    ErrorProvider1.SetError(ComboBoxCifra, String.Empty)
    ' Key generation is not offered. Clicking only shows this notice next to the combo box, and
    ' the previous line clears any earlier message first.
    ErrorProvider1.SetError(ComboBoxCifra, "¡¡¡ Sorry!!! Opcion no disponible (de momento)")
  End Sub

  Private Sub AccionCargarAyuda()
    Dim ayuda = New Text.StringBuilder
    ayuda.AppendLine("Key (llave) ")
    ayuda.AppendLine("Esta es la principal información para encriptar y desencriptar en ")
    ayuda.AppendLine("los algoritmos simétricos. Toda la seguridad del sistema depende ")
    ayuda.AppendLine("de dónde esté esta llave, cómo esté compuesta y quién tiene acceso. ")
    ayuda.AppendLine("El largo de las llaves depende del algoritmo. ")
    ' The help text becomes the pop-up text of the key box's help button.
    Me.TextBoxKey.ZBotonAyudaTextoEmergente = ayuda.ToString
    ayuda = Nothing
  End Sub

  Private Sub AccionBotonLoad()
    Dim menuArchivo = New MenuArchivo
    Dim stringDeEntrada As String = menuArchivo.Accion_ArchivoAbrir

    Using reader As IO.StringReader = New IO.StringReader(stringDeEntrada)
      Try
        Application.DoEvents()
        Dim linea = reader.ReadLine
        'la linea 1 es la cabecera y se mantiene  
        If Not String.Equals(linea, TEXTO_LINEA_UNO) Then Throw New ArgumentException("Los datos no estan en el formato adecuado")
        linea = reader.ReadLine 'fecha utc
        linea = reader.ReadLine 'fecha local
        linea = reader.ReadLine 'texto que indica el comienzo del algoritmo
        linea = reader.ReadLine 'algoritmo de cifrado
        ' Passes the raw line to the helper, which selects the algorithm from the member name that
        ' Save wrote with ToString.
        _objmanejadoEnumCombo.SetValor(linea)
        linea = reader.ReadLine 'texto que indica el comienzo de la clave
        linea = reader.ReadLine 'texto de la key
        ' If the file has fewer than seven lines, ReadLine has already returned Nothing, and that
        ' is what gets assigned here.
        TextBoxKey.Text = linea
        linea = reader.ReadLine 'linea en blanco
      Catch ex As Exception
        Throw
      Finally
        Application.DoEvents()
      End Try
    End Using
  End Sub

  Private Sub AccionBotonSave()
    ' Nothing converts to the enum's zero value, so a selected algorithm whose value is zero is
    ' treated as no algorithm chosen.
    If AlgoritmoCifrado = Nothing Then
      Throw New ArgumentException("Es necesario elegir un algoritmo de cifrado")
    End If
    If TextBoxKey.Text.Length = 0 Then
      Throw New ArgumentException("Debe existir una clave de cifrado")
    End If
    ' The whole file is built in memory first, then handed to Accion_ArchivoGuardarComo as one
    ' string.
    Using writer As IO.StringWriter = New IO.StringWriter(System.Globalization.CultureInfo.CurrentCulture)
      writer.WriteLine(TEXTO_LINEA_UNO)
      ' The two date lines are only informational; Load skips them without parsing.
      writer.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString)
      writer.WriteLine("FECHA (Local): " & Date.Now.ToLongDateString & " a las " & Date.Now.ToLongTimeString & " horas")
      writer.WriteLine("Algoritmo Cifrado")
      writer.WriteLine(AlgoritmoCifrado.ToString)
      writer.WriteLine("Clave")
      writer.WriteLine(Key.ToString)
      writer.Flush()
      Dim menuArchivoSave = New MenuArchivo
      menuArchivoSave.Accion_ArchivoGuardarComo(writer.ToString)
    End Using
  End Sub
#End Region

#End Region

#Region "Control Events"
  Private Sub ButtonGenerarKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerarKey.Click
    ErrorProvider1.SetError(ComboBoxCifra, String.Empty)
    Try
      AccionButtonGenerarKey()
    Catch ex As Exception
      ' Whichever action failed, its message is shown on the combo box, replacing the message
      ' cleared at the start of the handler.
      ErrorProvider1.SetError(ComboBoxCifra, ex.Message)
    End Try
  End Sub

  Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
    ErrorProvider1.SetError(ComboBoxCifra, String.Empty)
    Try
      AccionBotonSave()
    Catch ex As Exception
      ErrorProvider1.SetError(ComboBoxCifra, ex.Message)
    End Try
  End Sub

  Private Sub ButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoad.Click
    ErrorProvider1.SetError(ComboBoxCifra, String.Empty)
    Try
      AccionBotonLoad()
    Catch ex As Exception
      ErrorProvider1.SetError(ComboBoxCifra, ex.Message)
    End Try
  End Sub

  Private Sub CheckBoxVerContraseñaEnClaro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxVerContraseñaEnClaro.CheckedChanged
    If Not CheckBoxVerContraseñaEnClaro.Checked Then
      ' When the box is unchecked, each key character is masked with an asterisk; when it is
      ' checked, the mask character is replaced.
      TextBoxKey.ZTextBoxPasswordChar = "*"c
    Else
      TextBoxKey.ZTextBoxPasswordChar = CChar(System.String.Empty)
    End If
  End Sub
#End Region

End Class
