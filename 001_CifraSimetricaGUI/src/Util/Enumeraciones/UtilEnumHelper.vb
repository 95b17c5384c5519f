Imports System.ComponentModel
Imports System.Reflection
Imports System.Globalization

Namespace Util.Enumeraciones
    ''' <summary>
    ''' Clase estática con métodos auxiliares que desarrollan
    ''' tareas útiles asociadas al manejo y gestión de 
    ''' Enumeraciones (ENUMS).
    ''' </summary>
    Friend NotInheritable Class UtilEnumHelper

        Private Sub New()
            'Constructor privado porque la clase va a ser repositorio 
            'de métodos estáticos; por lo tanto, NO se podrán crear 
            'Instancias/Objetos.
        End Sub


#Region " Métodos dedicados a la gestión del atributo 'DescriptionAttribute' de una Enumeración "

        ''' <summary>
        ''' Devuelve el valor del atributo 'DescriptionAttribute' de una Constante de Enumeración
        ''' <remarks>
        ''' Si la Constante tiene [DescriptionAttribute], entonces
        '''    *** devuelve el valor de la propiedad 'Description' de la [DescriptionAttribute]
        ''' EN OTRO CASO
        '''    *** se devuelve la cadena de la Constante de Enumeración (obtenida por medio de 
        '''        su método 'ToString()')
        ''' </remarks>
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Cadena que viene de la propiedad 'Description' de la [DescriptionAttribute] de la
        ''' constante de la enumeración o, si la Constante no tiene [DescriptionAttribute],
        ''' entonces se devuelve la cadena de la Constante de Enumeración (método 'ToString()')
        ''' </returns>
        Public Shared Function GetDescriptionAttribute(ByVal constanteEnumeracion As [Enum]) As String

            'Método [System.Enum.GetName()] estático es igual que
            '[[Enum].ToString()]
            '-------------------------------------------------------

            ' A combined flags value, or a value with no constant, has no field of its own, so its
            ' text is returned as it is.
            If constanteEnumeracion.[GetType]().GetField(constanteEnumeracion.ToString()) Is Nothing Then Return constanteEnumeracion.ToString

            'Obtiene el array de [DescriptionAttribute] configurado el la instrucción [ENUM]
            '-------------------------------------------------------------------------------
            Dim arrayDescripcion As [ComponentModel].[DescriptionAttribute]() = _
                                   CType(constanteEnumeracion.[GetType]().GetField(constanteEnumeracion.ToString()).GetCustomAttributes( _
                                         GetType([ComponentModel].[DescriptionAttribute]), False), [ComponentModel].[DescriptionAttribute]())

            'SOLO Contamos con un elemento en [arrayDescripcion()] porque la [DescriptionAttribute]
            'solo está autorizada para actuar 1 sola vez.
            '--------------------------------------------------------------------------------------

            'Si tiene descripción devuelvo esta, en otro caso devuelvo el nombre de la
            'constante. 
            If arrayDescripcion.Length > 0 Then
                ' The value must be a single declared constant, since ToString supplies the field
                ' name that GetField looks up above. DescriptionAttribute allows one use per
                ' member, so index 0 is the only entry.
                Return arrayDescripcion(0).Description
            Else
                ' With no description the constant's own name is used, so every declared constant
                ' yields some text.
                Return constanteEnumeracion.ToString
            End If

        End Function


        ''' <summary>
        ''' Devuelve un  array de cadenas, cada una de las cuales se corresponde con el
        ''' valor del atributo 'DescriptionAttribute' de una Constante de Enumeración
        ''' <remarks>
        ''' Si la Constante tiene [DescriptionAttribute], entonces
        '''    *** en el array de cadenas se devuelve el valor de la propiedad
        ''' 'Description' de la [DescriptionAttribute]
        ''' EN OTRO CASO
        '''    *** en el array de cadenas se devuelve la cadena de la Constante de
        ''' Enumeración (obtenida por medio de su método 'ToString()')
        ''' </remarks>
        ''' </summary>
        ''' <typeparam name="T">
        ''' Un tipo de Enumeración, es decir, un tipo creado mediante la instrucción
        ''' [ENUM].
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        ''' </typeparam>
        ''' <returns>
        ''' Un  array de cadenas, cada una de las cuales se corresponde con el
        ''' valor del atributo 'DescriptionAttribute' de una Constante de Enumeración.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function GetDescriptionAttributes(Of T As Structure)() As String()

            ' The As Structure constraint admits any value type, not just enums, so a non-enum T
            ' is rejected by the Type overload with ArgumentException.
            Return GetDescriptionAttributes(GetType(T))

        End Function

        ''' <summary>
        ''' Devuelve un  array de cadenas, cada una de las cuales se corresponde con el
        ''' valor del atributo 'DescriptionAttribute' de una Constante de Enumeración
        ''' <remarks>
        ''' Si la Constante tiene [DescriptionAttribute], entonces
        '''    *** en el array de cadenas se devuelve el valor de la propiedad
        ''' 'Description' de la [DescriptionAttribute]
        ''' EN OTRO CASO
        '''    *** en el array de cadenas se devuelve la cadena de la Constante de
        ''' Enumeración (obtenida por medio de su método 'ToString()')
        ''' </remarks>
        ''' </summary>       
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param> 
        ''' <returns>
        ''' Un  array de cadenas, cada una de las cuales se corresponde con el
        ''' valor del atributo 'DescriptionAttribute' de una Constante de Enumeración.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function GetDescriptionAttributes(ByVal constanteEnumeracion As [Enum]) As String()

            ' Only the constant's type is used. A Nothing argument throws NullReferenceException
            ' at GetType, before the null check in the Type overload.
            Return GetDescriptionAttributes(constanteEnumeracion.GetType)

        End Function

        ''' <summary>
        ''' Devuelve un  array de cadenas, cada una de las cuales se corresponde con el
        ''' valsr del atributo 'DescriptionAttribute' de una Constante de Enumeración.
        ''' </summary>
        ''' <param name="enumType">
        ''' Tipo de la Enumeración, es decir, el nombre del tipo de una Enumeración creada 
        ''' mediante la instrucción [ENUM].
        ''' <remarks>
        ''' En este parámetro se puede enviar el tipo de cualquier Enumeración, porque el
        ''' método ya está definido para recibir cualquier tipo de Enumeración 
        ''' </remarks>
        ''' </param>
        ''' <returns>
        ''' Un array de cadenas, cada una de las cuales se corresponde con el
        ''' valor del atributo 'DescriptionAttribute' de una Constante de Enumeración.
        ''' </returns>
        Public Shared Function GetDescriptionAttributes(ByVal enumType As Type) As String()

            'Lo primero, COMPRUEBO Y TRATO, los parámetros nulos y/o vacíos 
            '-----------------------------------------------------------------------------
            If enumType Is Nothing Then
                Throw New ArgumentNullException("enumType", "La Enumeración recibida tiene un valor nothing")
            End If

            ' Only a type whose direct base type is System.Enum passes. Every enum type qualifies,
            ' while System.Enum itself (whose base is ValueType) and any other struct are
            ' rejected.
            If Not GetType([Enum]) Is enumType.BaseType Then
                Throw New ArgumentException("El parámetro enumType no es Enum", "enumType")
            End If


            Dim arrayListDescripcion As New ArrayList()
            Dim infoCampo As FieldInfo
            ' GetFields with no binding flags returns the public fields: the instance value__
            ' field plus one public static field per constant. Reflection does not promise an
            ' order, so this array is not guaranteed to line up index by index with GetNames or
            ' GetValues, which are sorted by value.
            For Each infoCampo In enumType.GetFields()

                ' value__ is the enum's backing instance field and is marked as a special name;
                ' skipping it leaves only the constants.
                If infoCampo.IsSpecialName = True Then
                    Continue For
                End If

                'Obtiene el nombre de la constante de la Enumeración
                Dim nombreCte As String = infoCampo.Name

                '-------------------------------------------------------

                'Obtiene el array de [DescriptionAttribute] configurado el la instrucción [ENUM]
                Dim arrayDescripcion As [ComponentModel].[DescriptionAttribute]() = _
                                       CType(infoCampo.GetCustomAttributes( _
                                             GetType([ComponentModel].[DescriptionAttribute]), False), [ComponentModel].[DescriptionAttribute]())

                ' Duplicate descriptions are kept as they are; two constants sharing a description
                ' give two equal entries.
                If arrayDescripcion.Length > 0 Then
                    arrayListDescripcion.Add(arrayDescripcion(0).Description)
                Else
                    arrayListDescripcion.Add(nombreCte)
                End If

            Next

            Dim arrayDescripcionResultado As String()

            ' ToArray with GetType(String) builds a real String() so the CType succeeds. An enum
            ' with no constants gives an empty array, never Nothing.
            arrayDescripcionResultado = CType(arrayListDescripcion.ToArray(GetType(String)), String())

            arrayListDescripcion = Nothing
            infoCampo = Nothing

            Return arrayDescripcionResultado

        End Function


#End Region

#Region " Métodos dedicados a ofrecer acceso tipo PARSE para la conversión de TEXTO/CADENA a constante de una Enumeración "


#Region " Métodos Privados para uso Interno en este bloque de métodos "

        'Quedan marcados como privados porque solo se va a hacer uso de
        'ellos desde la propia Clase. NO por otro código externo.
        '--------------------------------------------------------------------------------

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' indicado por parámetro, para el tipo de enumeración establecido por el parámetro 
        ''' [enumType]
        ''' </summary>
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente. 
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro 
        ''' [value]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración enviada por parámetro por medio del parámetro
        ''' [enumType]
        ''' </returns>
        Private Shared Function ValueOf(ByVal enumType As [Type], _
                                        ByVal value As String, _
                                        ByVal ignoreCase As Boolean) As Object


            '1º Trato todos los parámetros que son obligatorios
            '--------------------------------------------------------------------------------------

            If enumType Is Nothing Then
                Throw New ArgumentNullException("enumType", " 'enumType' tiene el valor Nothing ")
            End If

            If Not GetType([Enum]) Is enumType.BaseType Then
                Throw New ArgumentException("El parámetro enumType no es Enum", "enumType")
            End If

            ' Nothing and blank text are told apart: ArgumentNullException versus
            ' ArgumentException. TryParse passes either message out unchanged.
            If value Is Nothing Then
                Throw New ArgumentNullException("value", " La cadena especificada tiene el valor Nothing ")
            End If

            ' Whitespace-only text is rejected before any search, so a constant whose description
            ' is blank can never be matched.
            If String.IsNullOrWhiteSpace(value) Then
                Throw New ArgumentException(" La cadena especificada es una cadena vacía o sólo contiene un espacio en blanco", "value")
            End If



            '2º Trato el [value] en relación a las constantes con nombre que tiene la 
            '   enumeración enviada en el parámetro [enumType]. Voy a buscar si este 
            '   valor [value] se encuentra dentro de las constantes con nombre de la enumeración
            '---------------------------------------------------------------------------------------


            'Obtiene los valores de las constantes con nombre de la enumeración
            Dim arrayNombresConstantesEnum As String() = [Enum].GetNames(enumType)

            'Decido si puedo o no utilizar case-sensitive el [value]
            Dim tipoComparacion As StringComparison = StringComparison.CurrentCultureIgnoreCase
            ' Both choices use the current culture, so case folding follows the user's locale
            ' rather than ordinal rules. For example, under Turkish culture "I" and "i" are not
            ' equal ignoring case, so a match can depend on the machine's regional settings.
            If Not ignoreCase Then
                tipoComparacion = StringComparison.CurrentCulture
            End If

            '2.a Como 1º paso, en el [value] examino si es uno de los 
            '    [DescriptionAttribute.Description] de las constantes de la enumeración
            '------------------------------------------------------------------------------------
            Dim nombreCte As String
            ' Descriptions are searched before names, so if one constant's description equals
            ' another constant's name, the described constant wins. Within each pass the first
            ' match in GetNames order (sorted by value, not by declaration) is returned.
            For Each nombreCte In arrayNombresConstantesEnum
                ' Each declared name is parsed back to its constant only to read its description.
                ' The comparison has no trimming, so surrounding spaces prevent a match. Numeric
                ' text such as "3" or comma-joined flag names are not accepted unless a name or
                ' description is exactly that text.
                If GetDescriptionAttribute(CType([Enum].Parse(enumType, nombreCte), [Enum])).Equals(value, tipoComparacion) Then
                    Return [Enum].Parse(enumType, nombreCte)
                End If
            Next

            '2.b Como 2º paso, en el [value] examino si es uno de los 
            '    nombres de las constantes de la enumeración
            '----------------------------------------------------------------------------

            For Each nombreCte In arrayNombresConstantesEnum
                If nombreCte.Equals(value, tipoComparacion) Then
                    ' When several names share one value, the result is that value, and its
                    ' ToString may show a different one of those names.
                    Return [Enum].Parse(enumType, nombreCte)
                End If
            Next

            '3º Devuelvo el error porque no se ha encontrado ninguna constante de la enumeración 
            '   que coincida con el valor [value] indicado.
            '-----------------------------------------------------------------------------------

            Throw New ArgumentException(" La cadena especificada[" & value & "]" & Environment.NewLine & _
                                        " no coincide con ningún valor de los descritos" & Environment.NewLine & _
                                        " en los atributos [DescriptionAttribute] de la enumeración." & Environment.NewLine & _
                                        " y tampoco es una de las constantes con nombre" & Environment.NewLine & _
                                        " definidas para la enumeración.", "value")


        End Function


#End Region

#Region " Métodos específicos para recuperar el nombre o el valor de la constante de una Enumeración "

        ''' <summary>
        ''' Devuelve el nombre de la constante de la Enumeración enviada en el parámetro.
        ''' <remarks>
        ''' Es equivalente a usar el método de la instrucción de B.A.S.E:
        ''' [System.Enum].GetName(constanteEnumeracion.GetType, constanteEnumeracion)
        ''' Entonces,[CualquierConstanteDeCualquierEnumeracion.ToString()] es lo mismo que:
        ''' [System.Enum].GetName( CualquierConstanteDeCualquierEnumeracion.GetType,
        '''                        CualquierConstanteDeCualquierEnumeracion )
        ''' </remarks>
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Una cadena que es el NOMBRE de la constante de la Enumeración
        ''' </returns>
        Public Shared Function [GetName](ByVal constanteEnumeracion As [Enum]) As String

            ' For a declared single value this equals [Enum].GetName. For a value with no declared
            ' constant, [Enum].GetName returns Nothing while ToString returns the number as text.
            ' For a Flags combination ToString returns the names joined by ", ".
            Return constanteEnumeracion.ToString()

        End Function


        ''' <summary>
        ''' Devuelve un Integer con el valor de la constante de la Enumeración
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Un Entero que es el VALOR de la constante de la Enumeración
        ''' </returns>
        Public Shared Function [GetValue](ByVal constanteEnumeracion As [Enum]) As Integer

            ' The enum's underlying value is converted to Integer. An enum based on Long or
            ' UInteger whose value is outside Integer's range raises OverflowException.
            Return Convert.ToInt32(constanteEnumeracion, CultureInfo.CurrentCulture)

        End Function

#End Region


#Region " Métodos PARSE que devuelven una constante de una enumeración "


        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado.
        ''' <remarks>
        ''' El TIPO de la Enumeración se alcanza por el tipo asociado al parámetro Generic [T]
        ''' </remarks>
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo T debe representar la ENUMERACION a partir de la que se va a extraer la 
        ''' constante de la Enumeración.
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro Genérico [T]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración enviada por parámetro por medio del parámetro
        ''' Genérico
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function [Parse](Of T As Structure)(ByVal value As String) As T

            ' ignoreCase defaults to True. The Object returned by ValueOf holds a value of type T,
            ' so the conversion to T does not fail.
            Return CType([Parse](GetType(T), value, True), T)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado.
        ''' <remarks>
        ''' El TIPO de la Enumeración se alcanza por el tipo asociado al parámetro Generic [T]
        ''' </remarks>
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo T debe representar la ENUMERACION a partir de la que se va a extraer la 
        ''' constante de la Enumeración.
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro Genérico [T]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro 
        ''' [value]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración enviada por parámetro por medio del parámetro
        ''' Genérico
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function [Parse](Of T As Structure)(ByVal value As String, _
                                                          ByVal ignoreCase As Boolean) As T

            Return CType([Parse](GetType(T), value, ignoreCase), T)

        End Function


        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado.
        ''' <remarks>
        ''' El TIPO de la Enumeración se alcanza por el tipo de parámetro constanteEnumeracion
        ''' </remarks>
        ''' </summary>        
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro de la Función   
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración
        ''' </returns>
        Public Shared Function [Parse](ByVal constanteEnumeracion As [Enum], ByVal value As String) As Object

            ' Defaults to case-insensitive matching; only the constant's type is used, not its
            ' value.
            Return Parse(constanteEnumeracion.GetType(), value, True)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado.
        ''' <remarks>
        ''' El TIPO de la Enumeración se alcanza por el tipo de parámetro constanteEnumeracion
        ''' </remarks>
        ''' </summary>      
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro de la Función 
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración
        ''' </returns>
        Public Shared Function [Parse](ByVal constanteEnumeracion As [Enum], _
                                       ByVal value As String, _
                                       ByVal ignoreCase As Boolean) As Object

            Return Parse(constanteEnumeracion.GetType(), value, ignoreCase)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' indicado por parámetro. 
        ''' </summary>
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente. 
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración enviada por parámetro por medio del parámetro
        ''' [enumType]
        ''' </returns>
        Public Shared Function [Parse](ByVal enumType As [Type], _
                                       ByVal value As String) As Object

            ' Defaults to case-insensitive matching, like the other two-argument Parse overloads.
            Return Parse(enumType, value, True)

        End Function


        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' indicado por parámetro, para el tipo de enumeración establecido por el parámetro 
        ''' [enumType]
        ''' </summary>
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente. 
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro 
        ''' [value]
        ''' </param>
        ''' <returns>
        ''' Devuelve una constante de la Enumeración enviada por parámetro por medio del parámetro
        ''' [enumType]
        ''' </returns>
        Public Shared Function [Parse](ByVal enumType As [Type], _
                                       ByVal value As String, _
                                       ByVal ignoreCase As Boolean) As Object

            ' Every Parse overload ends here and none catches, so ArgumentException for no match
            ' or a bad type reaches the caller; use TryParse to get False instead.
            Return ValueOf(enumType, value, ignoreCase)

        End Function

#End Region


#Region " Métodos TRYPARSE que devuelven una constante de la enumeración  y si podido realizar la conversión desde el valor especificado "

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado.
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo [T] debe representar la ENUMERACION a partir de la que se va a extraer la 
        ''' constante de la Enumeración.
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro genérico [T]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante válida de una Enumeración cuando el 
        ''' método ha realizado con éxito la conversión del [value] al valor de la constante
        ''' de la enumeración que se ha establecido por medio del parámetro genérico [T], o
        ''' bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve [False] 
        ''' y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function TryParse(Of T As Structure) _
                                       (ByVal value As String, _
                                        ByRef outputConstanteEnumeracion As T) As Boolean

            ' Defaults to case-insensitive matching; the error text is dropped, leaving only the
            ' Boolean result.
            Dim outputMensajeError As String = String.Empty

            Return TryParse(Of T)(value, True, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo [T] debe representar la ENUMERACION a partir de la que se va a extraer la 
        ''' constante de la Enumeración.
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro genérico [T]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante válida de una Enumeración cuando el 
        ''' método ha realizado con éxito la conversión del [value] al valor de la constante
        ''' de la enumeración que se ha establecido por medio del parámetro genérico [T], o
        ''' bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve [False] 
        ''' y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function TryParse(Of T As Structure) _
                                       (ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As T) As Boolean

            Dim outputMensajeError As String = String.Empty

            Return TryParse(Of T)(value, ignoreCase, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo [T] debe representar la ENUMERACION a partir de la que se va a extraer la 
        ''' constante de la Enumeración.
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro genérico [T]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <param name="outputMensajeError">
        ''' Una variable que recibe un mensaje de error cuando el método ha realizado con éxito
        ''' la conversión, o bien, cuando el método no ha podido realizar la conversión,
        ''' entonces informa el error que lo ha impedido.
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante válida de una Enumeración cuando el 
        ''' método ha realizado con éxito la conversión del [value] al valor de la constante
        ''' de la enumeración que se ha establecido por medio del parámetro genérico [T], o
        ''' bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve [False] 
        ''' y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function TryParse(Of T As Structure) _
                                       (ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As T, _
                                        ByRef outputMensajeError As String) As Boolean

            Dim objetoConstanteEnumeracion As Object = Nothing
            ' The Type overload catches every exception, so a non-enum T ends here as False rather
            ' than as an exception.
            Dim resultadoMetodo As Boolean = TryParse(GetType(T), value, ignoreCase, objetoConstanteEnumeracion, outputMensajeError)

            ' On failure the Type overload sets the output to Nothing, and Nothing converted to T
            ' gives T's zero value. A failed parse yields 0 even when the enum has no constant
            ' with value 0, so check the Boolean result rather than the output.
            If objetoConstanteEnumeracion Is Nothing Then
                outputConstanteEnumeracion = CType(Nothing, T)
                Return resultadoMetodo
            Else
                ' ValueOf parsed with GetType(T), so the boxed value is a T and the conversion
                ' cannot fail.
                outputConstanteEnumeracion = CType(objetoConstanteEnumeracion, T)
                Return resultadoMetodo
            End If


        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>        
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType] 
        ''' </param>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [constanteEnumeracion]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        Public Shared Function TryParse(ByVal constanteEnumeracion As [Enum], _
                                        ByVal value As String, _
                                        ByRef outputConstanteEnumeracion As Object) As Boolean

            ' GetType on a Nothing constanteEnumeracion throws NullReferenceException here, before
            ' the Type overload's Try is reached, so this overload can throw despite being a
            ' TryParse.
            Dim enumType As System.Type = constanteEnumeracion.GetType()
            Dim outputMensajeError As String = String.Empty

            Return TryParse(enumType, value, True, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>        
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [constanteEnumeracion]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        Public Shared Function TryParse(ByVal constanteEnumeracion As [Enum], _
                                        ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As Object) As Boolean

            ' The type comes from the constant; its value plays no part. A Nothing constant throws
            ' here, outside the catching overload.
            Dim enumType As System.Type = constanteEnumeracion.GetType()
            Dim outputMensajeError As String = String.Empty

            Return TryParse(enumType, value, ignoreCase, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>        
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <param name="outputMensajeError">
        ''' Una variable que recibe un mensaje de error cuando el método ha realizado con éxito
        ''' la conversión, o bien, cuando el método no ha podido realizar la conversión,
        ''' entonces informa el error que lo ha impedido.
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [constanteEnumeracion]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        Public Shared Function TryParse(ByVal constanteEnumeracion As [Enum], _
                                        ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As Object, _
                                        ByRef outputMensajeError As String) As Boolean

            'Recupero el tipo ([Type]) de la Enumeración
            Dim enumType As System.Type = constanteEnumeracion.GetType()

            ' Same as the other constant-based overloads: only GetType is used, and a Nothing
            ' constant throws before the Try.
            Return TryParse(enumType, value, ignoreCase, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary> 
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente.  
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [enumType]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        '''  </returns>
        Public Shared Function TryParse(ByVal enumType As Type, _
                                        ByVal value As String, _
                                        ByRef outputConstanteEnumeracion As Object) As Boolean

            Dim outputMensajeError As String = String.Empty

            ' Defaults to case-insensitive matching; the error text is discarded.
            Return TryParse(enumType, value, True, outputConstanteEnumeracion, outputMensajeError)

        End Function

        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary> 
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente.  
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [enumType]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        '''  </returns>
        Public Shared Function TryParse(ByVal enumType As Type, _
                                        ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As Object) As Boolean

            Dim outputMensajeError As String = String.Empty

            Return TryParse(enumType, value, ignoreCase, outputConstanteEnumeracion, outputMensajeError)

        End Function


        ''' <summary>
        ''' Convierte el [value] de un texto en una constante de la enumeración con el valor
        ''' que lleva asociado. 
        ''' </summary>
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente. 
        ''' </param>
        ''' <param name="value">
        ''' Valor que debe ser válido y estar incluido en los valores asociados a las constantes
        ''' de la enumeración que se ha enviado en el parámetro [enumType]
        ''' </param>
        ''' <param name="ignoreCase">
        ''' Indica si es o no es sensible a las mayúsculas y minúsculas el valor del parámetro [value]
        ''' </param>
        ''' <param name="outputConstanteEnumeracion">
        ''' Una variable que recibe una constante de una Enumeración
        ''' </param>
        ''' <param name="outputMensajeError">
        ''' Una variable que recibe un mensaje de error cuando el método ha realizado con éxito
        ''' la conversión, o bien, cuando el método no ha podido realizar la conversión,
        ''' entonces informa el error que lo ha impedido.
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] y, también, una constante de una Enumeración cuando el método
        ''' ha realizado con éxito la conversión del [value] al valor de la constante de
        ''' la enumeración que se ha establecido por medio del parámetro [enumType]
        ''' , o bien, SI el método NO HA PODIDO realizar la conversión, entonces devuelve 
        ''' [False] y una constante de la enumeración con su valor por defecto.
        ''' </returns>
        Public Shared Function TryParse(ByVal enumType As Type, _
                                        ByVal value As String, _
                                        ByVal ignoreCase As Boolean, _
                                        ByRef outputConstanteEnumeracion As Object, _
                                        ByRef outputMensajeError As String) As Boolean

            Dim resultado As Boolean

            ' Every exception from ValueOf, including ArgumentNullException for a Nothing enumType
            ' and ArgumentException for a non-enum type, becomes a False result with its message
            ' in outputMensajeError. This overload does not pass exceptions to the caller.
            Try

                'Me quedo o bien con el valor [Object] de la constante de la enumeración
                'o bien con una constante de la enumeración con su valor por defecto.
                outputConstanteEnumeracion = ValueOf(enumType, value, ignoreCase)

                'Devuelvo la constante con el valor buscado, por tanto
                resultado = True
                outputMensajeError = String.Empty

            Catch ex As ArgumentNullException

                ' This handler sits before the ArgumentException one because ArgumentNullException
                ' derives from it; in the reverse order this branch could never run. On any
                ' failure the output is Nothing, not a default constant.
                outputConstanteEnumeracion = Nothing
                resultado = False
                outputMensajeError = ex.Message

            Catch ex As ArgumentException

                outputConstanteEnumeracion = Nothing
                resultado = False
                outputMensajeError = ex.Message

            Catch ex As OverflowException

                outputConstanteEnumeracion = Nothing
                resultado = False
                outputMensajeError = ex.Message

            Catch ex As Exception
                outputConstanteEnumeracion = Nothing
                resultado = False
                outputMensajeError = ex.Message
            End Try

            Return resultado

        End Function


#End Region

#Region " Métodos que devuelven todos los nombres/valores de una enumeración "

        ''' <summary>
        ''' Devuelve un Array con los nombres de las constantes que conforman 
        ''' la enumeración/enumerado indicados por parámetro.
        ''' </summary>
        ''' <typeparam name="T">
        ''' Un tipo de Enumeración, es decir, un tipo creado mediante la instrucción
        ''' [ENUM].
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        ''' </typeparam>
        ''' <returns>
        ''' Devuelve un Array con los nombres de las constantes que conforman 
        ''' la enumeración/enumerado indicados por parámetro.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function [GetNames](Of T As Structure)() As String()

            Return [GetNames](GetType(T))

        End Function


        ''' <summary>
        ''' Devuelve un Array con los nombres de las constantes que conforman 
        ''' la enumeración/enumerado indicados por parámetro.
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>   
        ''' <returns>
        ''' Devuelve un Array con los nombres de las constantes que conforman la 
        ''' enumeración.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function [GetNames](ByVal constanteEnumeracion As [Enum]) As String()

            Return [GetNames](constanteEnumeracion.GetType)

        End Function

        ''' <summary>
        ''' Retorna un Array con los nombres de las constantes que 
        ''' conforman la enumeración/enumerador indicada por el parámetro [enumType]
        ''' </summary>
        ''' <param name="enumType">
        ''' Tipo de la Enumeración, es decir, el nombre del tipo de una Enumeración creada 
        ''' mediante la instrucción [ENUM].
        ''' <remarks>
        ''' En este parámetro se puede enviar el tipo de cualquier Enumeración, porque el
        ''' método ya está definido para recibir cualquier tipo de Enumeración 
        ''' </remarks>
        ''' </param>
        ''' <returns>
        ''' Devuelve un Array con los nombres de las constantes que conforman 
        ''' la enumeración/enumerado indicados por parámetro.
        ''' </returns>
        Public Shared Function [GetNames](ByVal enumType As [Type]) As String()

            ' Names are sorted by the constants' values, not by declaration order. A Nothing or
            ' non-enum type throws from [Enum].GetNames.
            Return [Enum].GetNames(enumType)

        End Function

        ''' <summary>
        ''' Devuelve un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerado indicado por parámetro.
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        ''' </summary>
        ''' <typeparam name="T">
        ''' Un tipo de Enumeración, es decir, un tipo creado mediante la instrucción
        ''' [ENUM].
        ''' </typeparam>
        ''' <returns>
        ''' Devuelve un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerado indicado por parámetro.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function GetValues(Of T As Structure)() As Integer()

            Return GetValues(GetType(T))

        End Function

        ''' <summary>
        ''' Devuelve un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerado indicado por parámetro.
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>     
        ''' <returns>
        ''' Devuelve un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerado indicado por parámetro.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function GetValues(ByVal constanteEnumeracion As [Enum]) As Integer()

            Return GetValues(constanteEnumeracion.GetType)

        End Function

        ''' <summary>
        ''' Retorna un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerador indicado por parámetro.
        ''' </summary>
        ''' <param name="enumType">
        ''' Tipo de la Enumeración, es decir, el nombre del tipo de una Enumeración creada 
        ''' mediante la instrucción [ENUM].
        ''' <remarks>
        ''' En este parámetro se puede enviar el tipo de cualquier Enumeración, porque el
        ''' método ya está definido para recibir cualquier tipo de Enumeración 
        ''' </remarks>
        ''' </param>
        ''' <returns>
        ''' Devuelve un Array con los valores de las constantes que conforman
        ''' la enumeración/enumerador indicado por parámetro.
        ''' </returns>
        Public Shared Function GetValues(ByVal enumType As [Type]) As Integer()

            ' Enum.GetValues returns an array of the enum type itself, not Integer(), so each value
            ' is converted, whatever the enum's underlying type. Values come sorted by value.
            Dim valores As Array = [Enum].GetValues(enumType)
            Dim enteros(valores.Length - 1) As Integer
            For indice As Integer = 0 To valores.Length - 1
                enteros(indice) = Convert.ToInt32(valores.GetValue(indice), CultureInfo.InvariantCulture)
            Next
            Return enteros

        End Function

#End Region

#Region " Métodos que comprueban si un texto determinado es el nombre de una constante de la enumeración"

        ''' <summary>
        ''' Comprueba si una constante de la Enumeración, cuyo tipo se especifica por
        ''' parámetro genérico [T], contiene el valor indicado en el parámetro [value]   
        ''' </summary>
        ''' <typeparam name="T">
        ''' El tipo de la Enumeración.
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        ''' </typeparam>
        ''' <param name="value">
        ''' Valor que se va a comprobar si está definido como nombre de constante en la
        ''' Enumeración. 
        ''' </param>      
        ''' <returns>
        ''' Devuelve [True] si la Enumeración tiene definido como nombre de constante
        ''' el valor del parámetro [value]; o bien [False] si el valor del [value]
        ''' no está definido como el nombre de constante de la enumeración.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function IsDefined(Of T As Structure)(ByVal value As String) As Boolean


            ' Name check only, case-sensitive; descriptions do not count.
            Return IsDefined(GetType(T), value)

        End Function

        ''' <summary>
        ''' Comprueba si una constante de la Enumeración, cuyo tipo se especifica por parámetro
        ''' constanteEnumeracion, contiene el valor indicado en el parámetro [value]
        ''' </summary>
        ''' <param name="constanteEnumeracion">
        ''' Constante de una Enumeración
        ''' </param>
        ''' <param name="value">
        ''' Valor que se va a comprobar si está definido como nombre de constante en la
        ''' Enumeración.
        ''' </param>      
        ''' <returns>
        ''' Devuelve [True] si la Enumeración tiene definido como nombre de constante
        ''' el valor del parámetro [value]; o bien [False] si el valor del [value]
        ''' no está definido como el nombre de constante de la enumeración.
        ''' </returns>
        ''' <remarks>
        ''' El tipo de la Enumeración está definida por la restricción ["where T As Structure"] 
        ''' 
        ''' El tipo de Enumeración debe estar disponible dentro del planteamiento, que puede
        ''' ser:
        ''' *** un módulo de código,
        ''' *** una estructura,
        ''' *** una enumeración,
        ''' *** un espacio de nombre. 
        ''' </remarks>
        Public Shared Function IsDefined(ByVal constanteEnumeracion As [Enum], _
                                         ByVal value As String) As Boolean

            Return IsDefined(constanteEnumeracion.GetType, value)

        End Function

        ''' <summary>
        ''' Comprueba si una constante de la Enumeración, cuyo tipo se especifica por
        ''' parámetro [enumType], contiene el valor indicado en el parámetro [value]
        ''' </summary> 
        ''' <param name="enumType">
        ''' Parámetro que especifica el tipo de la enumeración que se va a utilizar; debe
        ''' estar obligatoriamente presente.
        ''' </param>
        ''' <param name="value">
        ''' Valor que se va a comprobar si está definido como nombre de constante en la
        ''' Enumeración.
        ''' </param>
        ''' <returns>
        ''' Devuelve [True] si la Enumeración tiene definido como nombre de constante
        ''' el valor del parámetro [value]; o bien [False] si el valor del [value]
        ''' no está definido como el nombre de constante de la enumeración.
        ''' </returns>
        Public Shared Function IsDefined(ByVal enumType As [Type], _
                                         ByVal value As String) As Boolean

            ' [Enum].IsDefined with a String checks constant names only and is always
            ' case-sensitive; descriptions are not considered. A text that Parse or TryParse
            ' accepts can therefore give False here.
            Return [Enum].IsDefined(enumType, value)

        End Function

#End Region

#End Region


    End Class

End Namespace
