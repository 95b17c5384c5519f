Namespace Log

    ''' <summary>
    ''' Interface para el Log
    ''' </summary>
    Public Interface ISbSencillo

#Region "     Eventos "

        ''' <summary>
        ''' Evento que se desencandea cuando el contenido del [stringbuilder] cambia
        ''' </summary>
        Event LogChanged As EventHandler(Of EventArgs)

#End Region

#Region "     Propiedades "
        ''' <summary>
        ''' Usa prefijo de Error. VAlor varible de control
        ''' </summary>
        Property LogIsMensajeUnError() As Boolean

#End Region

#Region "     Metodos "

        ''' <summary>
        ''' Devuelve un texto descriptivo del error en el [stringbuilder]
        ''' </summary>
        Function LogToString() As String

        ''' <summary>
        ''' Limpia el [stringBuilder]
        ''' </summary>
        Sub LogClear()

        ''' <summary>
        ''' Añade una cadena al [stringBuilder]
        ''' </summary>
        Function LogWriteLine(texto As String) As String

#End Region

    End Interface

End Namespace
