' A user control that holds one symmetric-cipher key and its chosen algorithm, exposing both as
' bindable properties that raise PropertyChanged. The key text lives only in TextBoxKey, while the
' algorithm sits in a field that defaults to AES. Save writes a fixed seven-line text block
' (header, two timestamps, algorithm label and name, key label and key) and hands it to
' MenuArchivo. Load reads the same layout back purely by line position, so the two methods must
' change together. Both button handlers catch any exception and show its message through
' ErrorProvider1 beside the checkbox.
Option Explicit On
Option Strict On
Imports System.Text
Imports System.IO
Imports System.Windows
Imports System.ComponentModel

Imports CifraSimetricaBiblioteca.Util
Imports CifraSimetricaBiblioteca.Util.Criptografia
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica

Public Class UCKeysSoloClave
    Implements INotifyPropertyChanged

    Public Sub New()
        InitializeComponent()
        AccionCargarAyuda()
    End Sub

    Public Property Key As String
        Get
            ' The getter reads the text box directly with no cached copy, so Key and the visible
            ' text can never diverge.
            Key = TextBoxKey.Text
        End Get
        Set(value As String)
            TextBoxKey.Text = value
        End Set
    End Property
    Private Sub TextBoxKey_TextChanged(sender As Object, e As EventArgs) Handles TextBoxKey.TextChanged
        ' Every text change raises the "Key" notification, including changes made through the Key
        ' setter or by Load.
        OnPropertyChanged("Key")
    End Sub

    Private _algoritmoCifrado As AlgoritmosCifradoSimetricoE = AlgoritmosCifradoSimetricoE.AES
    <CLSCompliant(False)>
    Public Property AlgoritmoCifrado() As AlgoritmosCifradoSimetricoE
        Get
            Return _algoritmoCifrado
        End Get
        Set(value As AlgoritmosCifradoSimetricoE)
            ' Assigning the value already held raises no event.
            If _algoritmoCifrado <> value Then
                _algoritmoCifrado = value
                OnPropertyChanged("AlgoritmoCifrado")
            End If
        End Set
    End Property

    Public Function ZComunicacionInformacion() As CifraSimetricaClave
        Try
            ' The catch rethrows unchanged, so any exception from GetClaves reaches the caller
            ' with its original stack.
            Return AuxClaves.GetClaves(AlgoritmoCifrado, Key)
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Sub Clear()
        TextBoxKey.ZClear()
    End Sub

    Private Sub AccionCargarAyuda()
        Dim indicacion As New StringBuilder
        indicacion.AppendLine("Key (llave) ")
        indicacion.AppendLine("Esta es la principal información para encriptar y desencriptar en ")
        indicacion.AppendLine("los algoritmos simétricos. Toda la seguridad del sistema depende ")
        indicacion.AppendLine("de dónde esté esta llave, cómo esté compuesta y quién tiene acceso. ")
        indicacion.AppendLine("El largo de las llaves depende del algoritmo. ")
        TextBoxKey.ZBotonAyudaTextoEmergente = indicacion.ToString
        indicacion = Nothing

    End Sub

    Private Sub AccionBotonLoad()

        Dim menu As New MenuArchivo
        Dim resultadoMenuCompleto As String

        resultadoMenuCompleto = menu.Accion_ArchivoAbrir

        'ahora lo antedicho lo separo por líneas

        Using sr As New StringReader(resultadoMenuCompleto)

            Try
                System.Windows.Forms.Application.DoEvents()

                Dim linea As String
                linea = sr.ReadLine
                ' Only the header line is checked. An empty result gives a Nothing line, which VB
                ' compares as an empty string, so it fails here with the format message.
                If linea <> TEXTO_LINEA_UNO Then
                    Throw New ArgumentException("Los datos no estan en el formato adecuado")
                End If
                ' These four reads pass over both timestamp lines and the "Algoritmo Cifrado"
                ' label, leaving linea on line five, the algorithm name that Save wrote.
                linea = sr.ReadLine
                linea = sr.ReadLine
                linea = sr.ReadLine
                linea = sr.ReadLine
                Dim stringToAlgorithmEnum As New AlgoritmoCifradoSimetricoEToStingConverter
                Me.AlgoritmoCifrado = CType(stringToAlgorithmEnum.ConvertBack(linea), AlgoritmosCifradoSimetricoE)
                linea = sr.ReadLine
                ' Line six is the "Clave" label and is skipped. Line seven is the key itself, and
                ' assigning it fires TextChanged and thus the "Key" notification.
                linea = sr.ReadLine
                Me.TextBoxKey.Text = linea
                linea = sr.ReadLine

            Catch ex As Exception
                Throw
            Finally
                System.Windows.Forms.Application.DoEvents()
            End Try
        End Using

    End Sub

    Private Sub AccionBotonSave()

        ' Both preconditions are checked before anything is written, so an invalid state never
        ' produces a file.
        If AlgoritmoCifrado = AlgoritmosCifradoSimetricoE.None Then Throw New ArgumentException("Es necesario elegir un algoritmo de cifrado")
        If TextBoxKey.Text.Length = 0 Then Throw New ArgumentException("Debe existir una clave de cifrado")

        Using sw As New StringWriter(System.Globalization.CultureInfo.CurrentCulture)
            sw.WriteLine(TEXTO_LINEA_UNO)
            ' The timestamps are informational only. Load skips them by position and never parses
            ' them.
            sw.WriteLine("FECHA (UTC)  : " & Date.Now.ToUniversalTime.ToString)
            sw.WriteLine("FECHA (Local): " & Date.Now.ToLongDateString & " a las " & Date.Now.ToLongTimeString & " horas")
            sw.WriteLine("Algoritmo Cifrado")
            ' The enum writes its member name, for example "AES", which the converter's
            ' ConvertBack must map back on load.
            sw.WriteLine(Me.AlgoritmoCifrado.ToString)
            sw.WriteLine("Clave")
            sw.WriteLine(Key)
            sw.Flush()

            Dim menu As New MenuArchivo
            menu.Accion_ArchivoGuardarComo(sw.ToString)
        End Using

    End Sub
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' The error is cleared first, so a successful save leaves no stale message on the control.
        ErrorProvider1.SetError(CheckBoxVerContraseñaEnClaro, String.Empty)
        Try
            AccionBotonSave()
        Catch ex As Exception
            ErrorProvider1.SetError(CheckBoxVerContraseñaEnClaro, ex.Message)
        End Try
    End Sub

    Private Sub ButtonLoad_Click(sender As Object, e As EventArgs) Handles ButtonLoad.Click
        ErrorProvider1.SetError(CheckBoxVerContraseñaEnClaro, String.Empty)
        Try
            AccionBotonLoad()
        Catch ex As Exception
            ErrorProvider1.SetError(CheckBoxVerContraseñaEnClaro, ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxVerContraseñaEnClaro_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxVerContraseñaEnClaro.CheckedChanged
        If CheckBoxVerContraseñaEnClaro.Checked = False Then
            ' Unchecked masks the key with '*'. Checked sets a zero character, the usual WinForms
            ' value for no masking.
            TextBoxKey.ZTextBoxPasswordChar = "*"c
        Else
            TextBoxKey.ZTextBoxPasswordChar = Char.MinValue
        End If
    End Sub

    Public Event PropertyChanged(sender As Object, e As ComponentModel.PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub OnPropertyChanged(e As ComponentModel.PropertyChangedEventArgs)
        ' A Nothing argument is rejected explicitly instead of failing on e.PropertyName.
        If e Is Nothing Then _
         Throw New ArgumentException("No se admiten valores Nothing")
        OnPropertyChanged(e.PropertyName)
    End Sub
    Protected Sub OnPropertyChanged(<runtime.compilerservices.callermembername()>
                                    Optional ByVal nombreDeLaPropiedadChanged As String = Nothing)
        ' A Nothing or empty name raises no event at all.
        If String.IsNullOrEmpty(nombreDeLaPropiedadChanged) = False Then
            Dim propiedad As String = nombreDeLaPropiedadChanged.ToUpper(System.Globalization.CultureInfo.CurrentCulture)
            If propiedad.StartsWith("SET_", StringComparison.CurrentCultureIgnoreCase) _
            OrElse propiedad.StartsWith("GET_", StringComparison.CurrentCultureIgnoreCase) Then
                ' The upper-cased copy is used only for the prefix test, and the removal applies
                ' to the original name. For example, "set_Key" becomes "Key".
                nombreDeLaPropiedadChanged = nombreDeLaPropiedadChanged.Remove(0, 4)
            End If
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(nombreDeLaPropiedadChanged))
        End If
    End Sub

    ''' <summary>
    ''' This must match Save's first line exactly, including the trailing space, or Load rejects the
    ''' data.
    ''' </summary>
    Private Const TEXTO_LINEA_UNO As String = "Claves Simples: "

End Class
