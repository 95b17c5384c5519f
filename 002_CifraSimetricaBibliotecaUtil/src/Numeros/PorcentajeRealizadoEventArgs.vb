Option Explicit On
Option Strict On

Imports System.Globalization


Namespace Numeros

    ''' <summary>
    ''' Event data for progress reports. Only the partial and total values are stored; the
    ''' percentage is computed each time it is read.
    ''' </summary>
    Public Class PorcentajeRealizadoEventArgs
        Inherits EventArgs
        Implements IDisposable

#Region "Campos miembro"
        Private _identificacionObjetoLanzador As String
        Private _valor100Por100 As Long
        Private _valorParcialNumero As Long
#End Region

#Region "Constructor/Destructor"

        Public Sub New(ByVal valorParcial As Long, ByVal valorCienPorCien As Long)
            MyBase.New()
            _valorParcialNumero = valorParcial
            _valor100Por100 = valorCienPorCien
            ' An empty identifier selects the short format in IdentificadorMasPorcentaje.
            _identificacionObjetoLanzador = String.Empty
        End Sub

        Public Sub New(ByVal valorParcial As Long, ByVal valorCienPorCien As Long, ByVal identificacionObjetoLanzador As String)
            MyBase.New()
            _valorParcialNumero = valorParcial
            _valor100Por100 = valorCienPorCien
            _identificacionObjetoLanzador = identificacionObjetoLanzador
        End Sub

        Public Sub New(ByVal e As PorcentajeRealizadoEventArgs)
            MyBase.New()
            Me._valorParcialNumero = e.ValorParcial
            Me._valor100Por100 = e.Valor100Por100
            Me._identificacionObjetoLanzador = e._identificacionObjetoLanzador
        End Sub

        ''' <summary>
        ''' Copies the values of e but takes the new identifier.
        ''' </summary>
        Public Sub New(ByVal e As PorcentajeRealizadoEventArgs, ByVal identificacionObjetoLanzador As String)
            MyBase.New()
            Me._valorParcialNumero = e.ValorParcial
            Me._valor100Por100 = e.Valor100Por100
            Me._identificacionObjetoLanzador = identificacionObjetoLanzador
        End Sub

#End Region

#Region "Propiedades"
        Public Property Identificador() As String
            Get
                Return _identificacionObjetoLanzador
            End Get
            Set(value As String)
                _identificacionObjetoLanzador = value
            End Set
        End Property

        ''' <summary>
        ''' With identifier "FileCompare" at 50 percent this gives "FileCompare .:  50 %"; without
        ''' an identifier it gives " 50 %". The identifier must not be Nothing here, and it is
        ''' Nothing after Dispose(True).
        ''' </summary>
        Public ReadOnly Property IdentificadorMasPorcentaje() As String
            Get
                Dim resultado As String

                If _identificacionObjetoLanzador.Length > 0 Then
                    resultado = String.Format(CultureInfo.CurrentCulture, "{0} .: {1,3} %", _
                                              _identificacionObjetoLanzador, _
                                              ProcentajeRealizado)
                Else
                    resultado = String.Format(CultureInfo.CurrentCulture, "{0,3} %", ProcentajeRealizado)
                End If

                Return resultado
            End Get
        End Property

        Public Property Valor100Por100() As Long
            Get
                Return _valor100Por100
            End Get
            Set(value As Long)
                _valor100Por100 = value
            End Set
        End Property

        Public ReadOnly Property ValorParcial() As Long
            Get
                Return _valorParcialNumero
            End Get
        End Property

        Public ReadOnly Property ProcentajeRealizado() As Integer
            Get
                Return CalculoPorcentaje(ValorParcial, Valor100Por100)
            End Get
        End Property

        ''' <summary>
        ''' The remaining percentage, always between 0 and 100.
        ''' </summary>
        Public ReadOnly Property ProcentajeInversoRealizado() As Integer
            Get
                Return 100 - ProcentajeRealizado
            End Get
        End Property

        ''' <summary>
        ''' Returns 0 when either value is below 1, which also avoids division by zero.
        ''' </summary>
        Private Shared Function CalculoPorcentaje(ByVal valorParcial As Long,
                                                 ByVal valorCienPorCien As Long) As Integer
            Dim pocentaje As Integer = 0

            ' Comprueba que no hay valores que generen error por
            ' division entre 0, es decir, si alguno de los valores es menor que 1
            ' se asigna un 0 y se sale.
            If (valorParcial < 1L) Or (valorCienPorCien < 1L) Then
                pocentaje = 0
            Else
                ' The division yields a Double, and Convert.ToInt32 rounds half to even: 1 of 3
                ' gives 33, 1 of 200 gives 0, and 3 of 200 gives 2. The result is then clamped to
                ' 0..100, so 150 of 100 gives 100.
                pocentaje = Convert.ToInt32(valorParcial * 100 / valorCienPorCien)
                If pocentaje < 0 Then
                    pocentaje = 0
                End If

                If pocentaje > 100 Then
                    pocentaje = 100
                End If
            End If

            Return pocentaje
        End Function

#End Region

#Region "Destructor y metodos para liberar completamente la memoria"

        ''' <summary>
        ''' Raised once, on the first Dispose call, whether that call comes from Dispose or from the
        ''' finalizer thread.
        ''' </summary>
        Public Event Disposed As EventHandler(Of EventArgs)

        ''' <summary>
        ''' Metodo que informa de la destruccion de objetos.
        ''' </summary>
        Protected Sub OnDisposed()
            RaiseEvent Disposed(Me, New EventArgs())
        End Sub

        Private _disposedValue As Boolean = False        ' To detect redundant calls

        ' IDisposable
        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return _disposedValue
            End Get
        End Property

        ''' <summary>
        ''' Metodo de limpieza y liberación de memoria. 
        ''' Se activa por el método Dispose.
        ''' </summary>
        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
        End Sub

        Protected Overrides Sub Finalize()
            ' No cambie este código. Ponga el código de limpieza en Dispose(ByVal disposing As Boolean).
            Dispose(False)
            MyBase.Finalize()
        End Sub

        ''' <summary>
        ''' Metodo de limpieza y liberación de memoria. 
        ''' Se activa por el método de Dispose(Boolean)
        ''' </summary>
        ''' <param name="bFlag">Activa o no la destrucción completa de los miembros del objeto</param>
        Protected Overridable Overloads Sub Dispose(ByVal bFlag As Boolean)
            ' Consulte si ya llamó.
            If Not Me._disposedValue Then
                ' The flag is set before anything else, so a second call, including one from a
                ' Disposed handler, does nothing.
                Me._disposedValue = True

                ' Destruye miembros del objeto actual.
                If bFlag Then
                    ' Only an explicit Dispose suppresses the finalizer, and the fields are
                    ' cleared only on this path.
                    GC.SuppressFinalize(Me)
                    Me._identificacionObjetoLanzador = Nothing
                    Me._valor100Por100 = 0
                    Me._valorParcialNumero = 0
                End If

                ' Libera recursos no administrados compartidos.
                GC.WaitForPendingFinalizers()

                ' Invoca a OnDisposed
                Me.OnDisposed()
            End If
        End Sub

#End Region


    End Class

End Namespace
