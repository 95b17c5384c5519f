''' <summary>
''' Each setter and Refresh marshal themselves onto the thread that owns the handle, so worker
''' threads can drive the bar. Getters read the base directly. The members are Shadows/Overloads, so
''' calls made through a ProgressBar or Control reference reach the base members and are not
''' marshalled.
''' </summary>
Public Class UCProgressBarMultihilos
    Inherits ProgressBar


#Region "Propiedades"
#Region "Valor"

    ''' <summary>
    ''' Delegado. Mayúsculas para evitar conflictos
    ''' </summary>
    Private Delegate Sub SetValorCallback(ByVal posicionIntervalo As Integer)

    ''' <summary>
    ''' implementacion del delegado
    ''' </summary>
    Private Sub SetValor(ByVal posicionIntervalo As Integer)

        'Comprobacion de que este dentro de los límites
        If posicionIntervalo < Me.Minimum Then
            ' The value is clamped to the current range so the base setter never throws. With
            ' Minimum 0 and Maximum 100, 150 becomes 100 and -5 becomes 0.
            posicionIntervalo = Me.Minimum
        End If

        If posicionIntervalo > Me.Maximum Then
            posicionIntervalo = Me.Maximum
        End If

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        If Me.InvokeRequired Then
            ' Invoke is synchronous: the worker blocks until the UI thread has run this same
            ' method, where InvokeRequired is False.
            Dim d As New SetValorCallback(AddressOf SetValor)
            Me.Invoke(d, New Object() {posicionIntervalo})
        Else
            'No necesita ser enviado al delegado. puede modificarse la propiedad de forma segura.
            MyBase.Value = posicionIntervalo
        End If
    End Sub

    ''' <summary>
    '''   The value of the control that determines the current value of the progress bar.
    ''' </summary>
    ''' <value>An <see cref="int" /> value. The default is 0.</value>
    Public Shadows Property Value() As Integer
        Get

            Return MyBase.Value
        End Get
        Set(ByVal posicionIntervalo As Integer)
            ' The comparison uses the raw value, so setting 150 while already at 100 still goes
            ' through SetValor and is clamped there.
            If MyBase.Value <> posicionIntervalo Then
                SetValor(posicionIntervalo)
            End If

        End Set
    End Property

#End Region


#Region "Maximum"
    ''' <summary>
    ''' Delegado. Mayúsculas para evitar conflictos
    ''' </summary>
    Private Delegate Sub SetMaximumCallback(ByVal valor As Integer)

    ''' <summary>
    ''' implementacion del delegado
    ''' </summary>
    Private Sub SetMaximum(ByVal valor As Integer)

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        If Me.InvokeRequired Then
            Dim d As New SetMaximumCallback(AddressOf SetMaximum)
            Me.Invoke(d, New Object() {valor})
        Else
            'No necesita ser enviado al delegado. puede modificarse la propiedad de forma segura.
            MyBase.Maximum = valor
        End If

    End Sub

    ''' <summary>
    '''   The maximum range value of the progress bar.
    ''' </summary>
    ''' <value>An <see cref="int" /> value. The default is 100.</value>
    Public Shadows Property Maximum() As Integer
        Get

            Return MyBase.Maximum
        End Get

        Set(ByVal valor As Integer)
            ' An unchanged maximum is skipped, which avoids a blocking Invoke round trip.
            If MyBase.Maximum <> valor Then
                SetMaximum(valor)
            End If

        End Set
    End Property

#End Region


#Region "Minimum"
    ''' <summary>
    ''' Delegado. Mayúsculas para evitar conflictos
    ''' </summary>
    Private Delegate Sub SetMinimumCallback(ByVal valor As Integer)

    Private Sub SetMinimum(ByVal valor As Integer)

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        If Me.InvokeRequired Then
            Dim d As New SetMinimumCallback(AddressOf SetMinimum)
            Me.Invoke(d, New Object() {valor})
        Else
            'No necesita ser enviado al delegado. puede modificarse la propiedad de forma segura.
            MyBase.Minimum = valor
        End If

    End Sub

    ''' <summary>
    '''   The minimum range value of the progress bar.
    ''' </summary>
    ''' <value>An <see cref="int" /> value. The default is 0.</value>
    Public Shadows Property Minimum() As Integer
        Get

            Return MyBase.Minimum
        End Get
        Set(ByVal valor As Integer)
            ' An unchanged minimum is skipped, which avoids a blocking Invoke round trip.
            If MyBase.Minimum <> valor Then
                SetMinimum(valor)
            End If

        End Set
    End Property

#End Region

#End Region


#Region "Funciones"

    ''' <summary>
    ''' Se utiliza para recibir solicitudes del Delegado
    ''' </summary>
    Private Delegate Sub SetRefreshCallback()

    Private Sub SetRefresh()

        'Verifica si estamos llamando desde otro hilo marcando el multihilo para Control.Invoke
        'Obtiene el control de seguridad para el hilo de esa Windows (control) UI
        If Me.InvokeRequired Then
            Dim d As New SetRefreshCallback(AddressOf SetRefresh)
            ' The callback takes no parameters, so no argument array is passed.
            Me.Invoke(d)
        Else
            'No necesita ser enviado al delegado. puede modificarse la propiedad de forma segura.
            MyBase.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Forces a complete repaint of the <see cref="ProgressBar"/>  control.
    ''' </summary>
    Public Overloads Sub Refresh()
        SetRefresh()
    End Sub


#End Region
 End Class
