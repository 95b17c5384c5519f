Imports System.ComponentModel
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica

Namespace Util.Enumeraciones

    ''' <summary>
    ''' Representa todas las funciones de utilidad
    ''' para crear y manejar los elementes Combo (<c>System.Windows.Forms.ComboBox</c> )
    ''' usados para gestionar valores basados en la
    ''' definiciones (tipo <c>Enum</c>)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UtilEnumHelperComboBox(Of TEnumeracion As Structure)
        Implements IDisposable

#Region " *** Atributos privados *** "

        ''' <summary>
        ''' Control COMBO
        ''' </summary>
        ''' <remarks></remarks>
        Private _controlComboBox As Windows.Forms.ComboBox

#End Region

#Region " ******    Implemetación del patrón disposable   ****** "
        ''' <summary>
        ''' Evento multidifucsión que permite a la
        ''' la clase administrar la limpieza de recursos
        ''' no administrados
        ''' </summary>
        ''' <remarks></remarks>
        Public Event Disposed As EventHandler(Of EventArgs)

        ''' <summary>
        ''' Generar el evento Dispose
        ''' </summary>
        ''' <remarks></remarks>
        Protected Sub OnDisposed()
            ' Raised at most once, from Dispose(Boolean). When the object is finalized without an
            ' explicit Dispose, the handlers run on the finalizer thread, so they must not touch
            ' the combo box or any other control.
            RaiseEvent Disposed(Me, New EventArgs())
        End Sub

        ''' <summary>
        ''' Indica si el objeto ha Disposed
        ''' </summary>
        ''' <remarks></remarks>
        Private _disposedValue As Boolean

        ''' <summary>
        ''' Becomes True on the first Dispose(Boolean) call, whether explicit or from the finalizer,
        ''' and never returns to False.
        ''' </summary>
        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return _disposedValue
            End Get
        End Property

        ''' <summary>
        ''' Implementa la interfaz <see cref="IDisposable" />.
        ''' No cambie este código. Coloque el código de limpieza en
        ''' <see cref="Dispose(Boolean)" /> Sub.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' Explicit path: passes True so that finalization is suppressed and the finalizer does
            ' not run later.
            Me.Dispose(True)
        End Sub

        ''' <summary>
        ''' NO cambiar
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub Finalize()
            ' Finalizer path: passes False, so GC.SuppressFinalize is skipped, but Disposed is
            ' still raised if Dispose was never called.
            Me.Dispose(False)
        End Sub

        ''' <summary>
        ''' UP: IDisposable
        ''' </summary>
        ''' <param name="bFlag">Indica cuando se llama desde el
        ''' Dispose <c>IDisposable.Dispose</c> </param>
        ''' <remarks></remarks>
        Protected Overridable Sub Dispose(ByVal bFlag As Boolean)
            ' The flag is set before anything else. A second call, or a Dispose made from inside a
            ' Disposed handler, returns without raising the event again.
            If Not Me._disposedValue Then
                Me._disposedValue = True
                ' Only the explicit path suppresses finalization.
                If bFlag Then
                    GC.SuppressFinalize(Me)
                    ' Only here: on the finalizer thread this would wait for itself.
                    GC.WaitForPendingFinalizers()
                End If
                Me.OnDisposed()
            End If
        End Sub
#End Region

#Region " *** CONSTRUCTOR DE LA CLASE *** "

        ''' <summary>
        ''' Constructor (por defecto)<br />
        ''' Sólo puede crearse la clase :
        ''' ante la seleccion de un objeto de tipo ComboBox
        ''' (control lista desplegable)
        ''' con objeto se carga todos los nombres de las
        ''' constantes descritas en la definición del tipo
        ''' <c>Enum</c> (<typeparamref name="TEnumeracion"/>)
        ''' </summary>
        ''' <param name="UnControlCombo">Objeto Combo (<c>System.Windows.Forms.ComboBox</c>)
        ''' </param>
        ''' <remarks></remarks>
        Public Sub New(ByRef UnControlCombo As Windows.Forms.ComboBox)

            ' Only the reference is kept. Dispose never disposes or clears this combo box.
            Me._controlComboBox = UnControlCombo

            ' The combo is filled and its first item selected during construction, so GetValor can
            ' be called straight after New.
            UtilEnumHelperComboBox(Of TEnumeracion).CargarEnumeracionEnComboBox(Of TEnumeracion)(Me._controlComboBox)

        End Sub

#End Region

#Region " *** Metodos y funciones de la clase *** "

        ''' <summary>
        ''' Cargar las constantes de una definición
        ''' de tipo <c>Enum</c>
        ''' (<typeparamref name="TEnumeracion"/>)
        ''' en una objeto (control) COMBO
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CargarEnumeracionEnComboBox()
            ' Reloading clears the items first, so the selection goes back to index 0 and any
            ' previous choice is lost.
            Call UtilEnumHelperComboBox(Of TEnumeracion).CargarEnumeracionEnComboBox(Of TEnumeracion)(Me._controlComboBox)
        End Sub

        ''' <summary>
        ''' Devuelve el enumerado seleccionado en el objeto (control) COMBO.
        ''' </summary>
        ''' <returns>Enumerado</returns>
        ''' <remarks></remarks>
        Public Function GetValor() As TEnumeracion
            ' The text passed on is the displayed item, not a constant name. With no selection
            ' this throws NullReferenceException.
            Return UtilEnumHelperComboBox(Of TEnumeracion).GetValor(Of TEnumeracion)(Me._controlComboBox)
        End Function

        ''' <summary>
        ''' Asigna valor al objeto <c>Enum</c>
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <param name="constanteEnumerada">Constante añadida a
        ''' la definición del objeto <c>Enum</c>.</param>
        ''' <remarks></remarks>
        Public Sub SetValor(ByVal constanteEnumerada As TEnumeracion, ByVal ignoreCase As Boolean)
            Call UtilEnumHelperComboBox(Of TEnumeracion).SetValor(Of TEnumeracion)(Me._controlComboBox, constanteEnumerada, ignoreCase)
        End Sub

        ''' <summary>
        ''' Asigna valor al objeto <c>Enum</c>
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO. (Con distinción de mayúsculas)
        ''' </summary>
        ''' <param name="constanteEnumerada">Constante añadida a
        ''' la definición del objeto <c>Enum</c>.</param>
        ''' <remarks></remarks>
        Public Sub SetValor(ByVal constanteEnumerada As TEnumeracion)
            ' Exact-case match, like the shared overload that takes only the constant.
            Call UtilEnumHelperComboBox(Of TEnumeracion).SetValor(Of TEnumeracion)(Me._controlComboBox, constanteEnumerada, ignoreCase:=False)
        End Sub

        ''' <summary>
        ''' Asigna valor al objeto <c>Enum</c>
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <param name="valorNameConstanteEnumerada">Nombre de la constante añadida a
        ''' la definición del objeto <c>Enum</c>.</param>
        ''' <remarks></remarks>
        Public Sub SetValor(ByVal valorNameConstanteEnumerada As String, ByVal ignoreCase As Boolean)
            Call UtilEnumHelperComboBox(Of TEnumeracion).SetValor(Of TEnumeracion)(Me._controlComboBox, valorNameConstanteEnumerada, ignoreCase)
        End Sub

        ''' <summary>
        ''' Asigna valor al objeto <c>Enum</c>
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>   
        ''' <param name="valorNameConstanteEnumerada">Nombre de la constante añadida a
        ''' la definición del objeto <c>Enum</c>.</param>
        ''' <remarks></remarks>
        Public Sub SetValor(ByVal valorNameConstanteEnumerada As String)
            Call UtilEnumHelperComboBox(Of TEnumeracion).SetValor(Of TEnumeracion)(Me._controlComboBox, valorNameConstanteEnumerada, ignoreCase:=False)
        End Sub

#End Region

#Region " ******* Metodos y funciones compartida  ******** "

        ''' <summary>
        ''' Cargar las constantes de una definición
        ''' de tipo <c>Enum</c>
        ''' (<typeparamref name="T"/>)
        ''' en una objeto (control) COMBO.
        ''' <example>
        ''' <code><br />
        ''' Dim UnControl As Form1.TabControlEnumerado.COMBO<br />
        ''' CrearCombo(UnControl)<br /></code>
        ''' </example>
        ''' </summary>
        ''' <typeparam name="T">Tipo de la defición
        ''' (<c>Enum</c>).</typeparam>
        ''' <param name="UnControlCombo">Objeto BoX 
        ''' (<c>System.Windows.Forms.ComboBox</c>)</param>
        ''' <remarks></remarks>
        Friend Shared Sub CargarEnumeracionEnComboBox(Of T As Structure)(ByRef UnControlCombo As Windows.Forms.ComboBox)

            Try
                ' Clearing first keeps repeated loads from duplicating the entries.
                UnControlCombo.Items.Clear()
                ' The items are the description texts of T, in the order
                ' GetDescriptionAttributes returns them. SetValor turns a match at position i
                ' straight into SelectedIndex i, so that order must be the combo order.
                UnControlCombo.Items.AddRange(UtilEnumHelper.GetDescriptionAttributes(Of T)())
                ' Setting index 0 raises SelectedIndexChanged. It throws
                ' ArgumentOutOfRangeException if no items were added.
                UnControlCombo.SelectedIndex = 0
            Catch ex As Exception
                ' Rethrows the original exception with its stack trace. Nothing is handled here.
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Devuelve el enumerado contenido en el objeto
        ''' de Tipo control combo (<c>System.Windows.Forms.ComboBox</c>)
        ''' </summary>
        ''' <typeparam name="T">Tipo <c>Enum></c> contenido en el controñ COMBO</typeparam>
        ''' <param name="UnControlCombo">Objeto Combo (<c>System.Windows.Forms.ComboBox</c>)
        ''' </param>
        ''' <returns>Enumerado</returns>
        ''' <remarks></remarks>
        Friend Shared Function GetValor(Of T As Structure)(ByRef UnControlCombo As Windows.Forms.ComboBox) As T
            Try
                ' SelectedItem is the description text added by CargarEnumeracionEnComboBox, and
                ' that text is what Parse(Of T) receives. With SelectedIndex = -1 it is Nothing,
                ' and ToString throws NullReferenceException.
                Return UtilEnumHelper.Parse(Of T)(UnControlCombo.SelectedItem.ToString)
            Catch ex As Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Asigna valor al objeto enumerado (<c>Enum</c>) especificado
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <typeparam name="T">Tipo enumerado <c>Enum</c> a analizar</typeparam>
        ''' <param name="unControlCombo">Objeto COMBO <c>System.Windows.Forms.ComboBox</c>
        ''' el que buscar y asignar el nuevo VALOR del enumerado</param>
        ''' <param name="constanteEnumerada">Objeto de tipo <c>Enum</c>
        ''' con el que comparar las cadenas del control COMBO</param>
        ''' <remarks></remarks>
        Friend Shared Sub SetValor(Of T As Structure)(ByRef unControlCombo As Windows.Forms.ComboBox, ByVal constanteEnumerada As T)

            ' Enum ToString gives the constant name, or the numeric value when the value has no
            ' name.
            Dim valorNameConstanteEnumerada As String = constanteEnumerada.ToString()

            Try
                ' This overload always matches case-sensitively.
                SetValor(Of T)(unControlCombo, valorNameConstanteEnumerada, ignoreCase:=False)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Asigna valor al objeto enumerado (<c>Enum</c>) especificado
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <typeparam name="T">Tipo enumerado <c>Enum</c> a analizar</typeparam>
        ''' <param name="unControlCombo">Objeto COMBO <c>System.Windows.Forms.ComboBox</c>
        ''' el que buscar y asignar el nuevo VALOR del enumerado</param>
        ''' <param name="valorNameConstanteEnumerada">Cadena que
        ''' representa el nombre de la constante de tipo <c>Enum</c>
        ''' del control COMBO.</param>
        ''' <remarks></remarks>
        Friend Shared Sub SetValor(Of T As Structure)(ByRef unControlCombo As Windows.Forms.ComboBox, ByVal valorNameConstanteEnumerada As String)


            ' Nothing is tested first so that callers get ArgumentNullException rather than the
            ' ArgumentException below. The overload called next repeats both checks.
            If valorNameConstanteEnumerada Is Nothing Then
                Throw New ArgumentNullException("valorNameConstanteEnumerada",
                                                "La cadena especificada tiene el valor Nothing ")
            End If
            If String.IsNullOrWhiteSpace(valorNameConstanteEnumerada) Then
                Throw New ArgumentException("La cadena especificada es una cadena vacía o sólo contiene un espacio en blanco",
                                            "valorNameConstanteEnumerada")
            End If

            Try
                SetValor(Of T)(unControlCombo, valorNameConstanteEnumerada, ignoreCase:=False)
            Catch ex As Exception
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Asigna valor al objeto enumerado (<c>Enum</c>) especificado
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <typeparam name="T">Tipo enumerado <c>Enum</c> a analizar</typeparam>
        ''' <param name="unControlCombo">Objeto COMBO <c>System.Windows.Forms.ComboBox</c>
        ''' el que buscar y asignar el nuevo VALOR del enumerado</param>
        ''' <param name="constanteEnumerada">Objeto <c>Enum</c> con la 
        ''' constante de tipo enumerado</param>
        ''' <param name="ignoreCase">Set a <c>True</c> hace que la
        ''' función haga la comparación entre la cadena y las constantes
        ''' enumeradas sin distinguir mayúsculas y menúsculas.</param>
        ''' <remarks></remarks>
        Friend Shared Sub SetValor(Of T As Structure)(ByRef unControlCombo As Windows.Forms.ComboBox, ByVal constanteEnumerada As T, ByVal ignoreCase As Boolean)

            Dim valorNameConstanteEnumerada As String = constanteEnumerada.ToString()

            Try
                SetValor(Of T)(unControlCombo, valorNameConstanteEnumerada, ignoreCase)
            Catch ex As Exception
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Asigna valor al objeto enumerado (<c>Enum</c>) especificado
        ''' segun el valor del elemento seleccionado
        ''' en el objeto (control) COMBO.
        ''' </summary>
        ''' <typeparam name="T">Tipo enumerado <c>Enum</c> a analizar</typeparam>
        ''' <param name="unControlCombo">Objeto COMBO <c>System.Windows.Forms.ComboBox</c>
        ''' el que buscar y asignar el nuevo VALOR del enumerado</param>
        ''' <param name="valorNameConstanteEnumerada">Cadena con el
        ''' nombre de la constante de tipo enumerado</param>
        ''' <param name="ignoreCase">Set a <c>True</c> hace que la
        ''' función haga la comparación entre la cadena y las constantes
        ''' enumeradas sin distinguir mayúsculas y menúsculas.</param>
        ''' <remarks></remarks>
        Friend Shared Sub SetValor(Of T As Structure)(ByRef unControlCombo As Windows.Forms.ComboBox, ByVal valorNameConstanteEnumerada As String, ByVal ignoreCase As Boolean)

            If valorNameConstanteEnumerada Is Nothing Then
                Throw New ArgumentNullException("valorNameConstanteEnumerada", "La cadena especificada tiene el valor Nothing ")
            End If
            ' Whitespace-only text is rejected before any lookup, so it never changes the
            ' selection.
            If String.IsNullOrWhiteSpace(valorNameConstanteEnumerada) Then
                Throw New ArgumentException("La cadena especificada es una cadena vacía o sólo contiene un espacio en blanco", "valorNameConstanteEnumerada")
            End If

            Dim listConstantesNameDescritas As String()
            Dim listConstantesNameEnumeradas As String()

            ' Both arrays are read at the same position, and the loop runs over the description
            ' bounds. GetNames and GetDescriptionAttributes must therefore return the same count,
            ' in the same order as the combo items.
            listConstantesNameEnumeradas = UtilEnumHelper.GetNames(Of T)()
            listConstantesNameDescritas = UtilEnumHelper.GetDescriptionAttributes(Of T)()

            ' Comparisons follow the current culture's rules, so a case-insensitive match can
            ' depend on the thread culture.
            Dim distincionMayusculas As StringComparison = StringComparison.CurrentCultureIgnoreCase
            If (Not ignoreCase) Then
                ' Si NO se OBVIA distinguir mayúsculas de minúsculas
                ' Se cambia la comparación
                distincionMayusculas = StringComparison.CurrentCulture
            End If

            Dim bExistePropiedad As Boolean
            ' Compruebo que el string tiene algún valor de definido en las
            ' propiedades DESCRITAS del objeto Enum
            For indice As Integer = listConstantesNameDescritas.GetLowerBound(0) To listConstantesNameDescritas.GetUpperBound(0)
                ' At each position the description is tried before the name, and the first
                ' position with either match wins. Example: if the text equals the description at
                ' index 0 and the name at index 2, index 0 is selected.
                If String.Equals(listConstantesNameDescritas(indice), valorNameConstanteEnumerada, distincionMayusculas) Then
                    ' SI COINCIDEN --> establezco el valor del objeto enumerado
                    unControlCombo.SelectedIndex = indice
                    ' Lets pending window messages run before returning, such as repainting the
                    ' combo. Handlers for queued user input can also run here, re-entering the
                    ' form.
                    Windows.Forms.Application.DoEvents()
                    bExistePropiedad = True
                    Exit For
                End If
                If String.Equals(listConstantesNameEnumeradas(indice), valorNameConstanteEnumerada, distincionMayusculas) Then
                    ' SI COINCIDEN --> establezco el valor del objeto enumerado
                    unControlCombo.SelectedIndex = indice
                    Windows.Forms.Application.DoEvents()
                    bExistePropiedad = True
                    Exit For
                End If
            Next ' indice As Integer
            ' Reached only when no position matched. The selection is left as it was.
            If (Not bExistePropiedad) Then
                Throw New ArgumentException(" La cadena especificada[" + valorNameConstanteEnumerada + "]" + System.Environment.NewLine +
                  " no coincide con ningún valor de los descritos" + System.Environment.NewLine +
                  " en los atributos [DescriptionAttribute] de la enumeración." + System.Environment.NewLine + " y tampoco es una de las constantes con nombre" + System.Environment.NewLine +
                  " definidas para la enumeración.", "valorNameConstanteEnumerada")
            End If

        End Sub

#End Region

    End Class

End Namespace
