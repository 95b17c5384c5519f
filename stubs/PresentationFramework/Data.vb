' Stand-in for WPF's PresentationFramework (not on Mono): the two System.Windows.Data types that
' AlgoritmoCifradoSimetricoEToStingConverter uses.
Imports System.Globalization

Namespace System.Windows.Data

    ''' <summary>
    ''' Converts a value to another type for a binding, and back.
    ''' </summary>
    Public Interface IValueConverter
        Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object
        Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object
    End Interface

    ''' <summary>
    ''' Names the source and target types of a converter.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Class, AllowMultiple:=True)>
    Public NotInheritable Class ValueConversionAttribute
        Inherits Attribute

        Public Sub New(sourceType As Type, targetType As Type)
        End Sub
    End Class

End Namespace
