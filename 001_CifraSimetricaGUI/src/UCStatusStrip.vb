Imports System.Drawing.Imaging
Imports System.IO
Imports System.Globalization

<Serializable()> _
Public Class UCStatusStrip
    Inherits StatusStrip

#Region "Variables"

    ''' <summary>Variable para definir el año de inicio del copyright.</summary>
    Private AÑO_PARTIDA As Int32

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Define el año de partida y el año pn curso con el que parte la aplicación
    ''' </summary>
    ''' <value>Integar con 4 dígitos. E.j. 1492,  2011</value>
    ''' <remarks>Utilizado para establecer el año de creacion de la primera versión de la app</remarks>
    Public Property ZAñoPartida() As Int32
        Get
            Return AÑO_PARTIDA
        End Get
        Set(ByVal numero As Int32)
            If not AÑO_PARTIDA = numero Then
                AÑO_PARTIDA = numero
                ' The label is only rebuilt when the year actually changes. Until this property is
                ' set, the field is 0 and the label shows the range from 0.
                Me.ToolStripStatusLabel1.Text = TextoParaBarraEstado()
            End If
        End Set
    End Property

#End Region

#Region "Controles Internos"
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Inicializar una nueva instancia del objeto <see cref="UCStatusStrip"/> 
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel

        Me.Items.AddRange( _
            (New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1}))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        ' This runs with AÑO_PARTIDA still 0, so the first text is provisional until ZAñoPartida
        ' is assigned.
        Me.ToolStripStatusLabel1.Text = TextoParaBarraEstado()
        ' The image is drawn once per instance and scaled to the strip height by SizeToFit.
        Me.ToolStripStatusLabel1.Image = DibujarBanderaEspaña()
        Me.ToolStripStatusLabel1.ImageScaling = ToolStripItemImageScaling.SizeToFit
        Me.ToolStripStatusLabel1.ToolTipText = "Este programa es español"
        Me.ToolStripStatusLabel1.AutoToolTip = True
    End Sub
#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Genera un objeto Bitmap con la bandera de España
    ''' </summary>
    Private Shared Function DibujarBanderaEspaña() As Bitmap
        ' directiva necesaria para la creación de un objeto Bitmap
        Dim bmp As New Bitmap(85, 51)

        ' dibujado de la roja
        For Ancho As Integer = 0 To bmp.Width - 1
            ' The whole bitmap is painted red first. The yellow band is then painted over it.
            For Alto As Integer = 0 To bmp.Height - 1
                bmp.SetPixel(Ancho, Alto, Color.Red)
            Next
        Next

        ' dibujado de la amarilla
        ' in the middle in Y
        Dim inicioY As Integer = 13
        Dim alturaBandaAmarilla As Integer = 25
        ' The loop stops before finY, so yellow covers rows 13 to 37 (25 rows), with red on rows 0
        ' to 12 and 38 to 50 (13 rows each) of the 51: the 1:2:1 bands of the flag.
        Dim finY As Integer = inicioY + alturaBandaAmarilla

        For Ancho As Integer = 0 To bmp.Width - 1
            For Alto As Integer = inicioY To finY - 1
                bmp.SetPixel(Ancho, Alto, Color.Yellow)
            Next
        Next

        ' devolver el resultado coo objeto Bimap
        Return bmp
    End Function

    ''' <summary>
    ''' Obtiene el texto a mostrar en la barra de estados
    ''' </summary>
    Private Function TextoParaBarraEstado() As String
        Dim msj As String = String.Empty
        Try
            Using sw As New StringWriter(CultureInfo.CurrentCulture())
                sw.Write(String.Format(CultureInfo.CurrentCulture, " © Autor Ejemplo, {0}", AÑO_PARTIDA.ToString(CultureInfo.CurrentCulture)))

                ' "-year " is only appended when the current year is later. An equal or future
                ' start year shows just that year with no trailing space.
                If DateTime.Now.Year > AÑO_PARTIDA Then
                    sw.Write(String.Format(CultureInfo.CurrentCulture, "-{0} ", DateTime.Now.Year.ToString(CultureInfo.CurrentCulture)))
                End If

                sw.Flush()
                msj = sw.ToString()
            End Using
        Catch ex As Exception
            ' A formatting failure is logged as a warning and leaves the label blank instead of
            ' letting the constructor throw.
            My.Application.Log.WriteException(ex, TraceEventType.Warning, ex.Message)
            msj = String.Empty
        End Try
        Return msj
    End Function


#End Region
End Class
