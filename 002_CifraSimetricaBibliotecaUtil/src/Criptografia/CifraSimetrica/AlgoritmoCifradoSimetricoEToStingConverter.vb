Imports System.ComponentModel
Imports System.Windows.Data
Imports System.Globalization
Imports System.IO

Namespace Criptografia.CifraSimetrica

  ''' <summary>
  ''' WPF value converter between the algorithm enumeration and a display text. The typed Convert
  ''' and ConvertBack overloads do the work and may throw; the IValueConverter overloads wrap them
  ''' for data binding.
  ''' </summary>
  <ValueConversion(GetType(AlgoritmosCifradoSimetricoE), GetType(String))>
  Public Class AlgoritmoCifradoSimetricoEToStingConverter
    Implements IValueConverter, IDisposable

    ''' <summary>
    ''' Maps each named enumeration member to its display text. None becomes "Ninguna" instead of
    ''' its member name, and TripleDES gains a space. A value outside the listed members, such as an
    ''' integer cast to the enumeration, reaches Case Else and throws.
    ''' </summary>
    Public Function Convert(ByVal value As AlgoritmosCifradoSimetricoE) As String
      Dim salidaString As String
      salidaString = String.Empty

      Select Case value
        Case AlgoritmosCifradoSimetricoE.None
          'CONTROL ESPECIAL
          salidaString = "Ninguna"
        Case AlgoritmosCifradoSimetricoE.Aes
          salidaString = "Aes"
        Case AlgoritmosCifradoSimetricoE.DES
          salidaString = "DES"
        Case AlgoritmosCifradoSimetricoE.RC2
          salidaString = "RC2"
        Case AlgoritmosCifradoSimetricoE.Rijndael
          salidaString = "Rijndael"
        Case AlgoritmosCifradoSimetricoE.TripleDES
          salidaString = "Triple DES"
        Case Else
          Throw GenerarInvalidEnumArgumentException( _
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name, _
          System.Reflection.MethodBase.GetCurrentMethod().Name, _
          GetType(AlgoritmosCifradoSimetricoE).ToString, _
          value.ToString)
      End Select

      Return salidaString
    End Function

    ''' <summary>
    ''' Inverse of Convert that ignores letter case and surrounding blanks. Both "Ninguna" and
    ''' "None" give None, so None round-trips. Blank or Nothing input throws ArgumentNullException
    ''' before any matching.
    ''' </summary>
    Public Function ConvertBack(ByVal value As String) As AlgoritmosCifradoSimetricoE
      If String.IsNullOrWhiteSpace(value) Then
        Throw New ArgumentNullException("value", _
        "El valor de entrada no debe de ser [Nothing], [Empty], o [WhiteSpace]")
      End If

      Dim cultura As CultureInfo = CultureInfo.CurrentCulture
      Dim valorDato As AlgoritmosCifradoSimetricoE

      valorDato = AlgoritmosCifradoSimetricoE.None

      ' The input is upper-cased with the current culture and then trimmed, and it is compared
      ' with literals upper-cased the same way. So " triple des " becomes "TRIPLE DES" and yields
      ' TripleDES. "DES" and "RC2" are already upper case. Inner blanks must match, so "TripleDES"
      ' falls to Case Else.
      Select Case value.ToUpper(culture:=cultura).Trim
        Case "Ninguna".ToUpper(culture:=cultura)
          valorDato = AlgoritmosCifradoSimetricoE.None
        Case "None".ToUpper(culture:=cultura)
          valorDato = AlgoritmosCifradoSimetricoE.None
        Case "Aes".ToUpper(culture:=cultura)
          valorDato = AlgoritmosCifradoSimetricoE.Aes
        Case "DES"
          valorDato = AlgoritmosCifradoSimetricoE.DES
        Case "RC2"
          valorDato = AlgoritmosCifradoSimetricoE.RC2
        Case "Rijndael".ToUpper(culture:=cultura)
          valorDato = AlgoritmosCifradoSimetricoE.Rijndael
        Case "Triple DES".ToUpper(culture:=cultura)
          valorDato = AlgoritmosCifradoSimetricoE.TripleDES
        Case Else
          Throw GenerarInvalidEnumArgumentException( _
            System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.Name, _
          System.Reflection.MethodBase.GetCurrentMethod().Name, _
          GetType(AlgoritmosCifradoSimetricoE).ToString, _
          value)
      End Select

      Return valorDato
    End Function


    ''' <summary>
    ''' Builds the exception but does not throw it; callers throw the returned object. The message
    ''' is a multi-line report with a UTC timestamp in "u" format, the class, method, enumeration
    ''' and offending value.
    ''' </summary>
    Private Shared Function GenerarInvalidEnumArgumentException( _
    ByVal clase As String, _
    ByVal funcion As String, _
    ByVal nombreEnumeracion As String, _
    ByVal valorElseDelError As String) As InvalidEnumArgumentException

      If String.IsNullOrWhiteSpace(clase) Then
        clase = "Falta el nombre de la clase"
      End If
      If String.IsNullOrWhiteSpace(funcion) Then
        clase = "Falta el nombre de la funcion "
      End If
      If String.IsNullOrWhiteSpace(nombreEnumeracion) Then
        clase = "Falta el nombre de la Enumeracion"
      End If
      If String.IsNullOrWhiteSpace(valorElseDelError) Then
        clase = "Falta el valor de la enumercion que provoca el error"
      End If

      Using log As New StringWriter(CultureInfo.CurrentCulture)
        log.WriteLine("### ERROR ### ")
        log.WriteLine("Hora (UTC) = " & System.DateTime.UtcNow.ToString("u", CultureInfo.CurrentCulture))
        log.WriteLine("Nombre de la clase        [{0}] = ", clase)
        log.WriteLine("Nombre de la funcion      [{0}] = ", funcion)
        log.WriteLine("Nombre de la enumeracion  [{0}] = ", nombreEnumeracion)
        log.WriteLine("Valor constante enumerada [{0}] = ", valorElseDelError)

        log.WriteLine("¡¡¡ OJITO !!! Este error (normalmente) se produce  ")
        log.WriteLine("porque se a modificado la enumeración y no se ha   ")
        log.WriteLine("modificado los valores en la función que la utiliza")

        log.Flush()
        Return New InvalidEnumArgumentException(log.ToString)
      End Using

    End Function

    ''' <summary>
    ''' Binding entry point. A failed cast or a throw from the typed Convert is swallowed and
    ''' returned as DependencyProperty.UnsetValue, which WPF treats as no value produced, so the
    ''' binding falls back. targetType, parameter and culture are ignored.
    ''' </summary>
    Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.Convert
      Try
        Return Me.Convert(CType(value, AlgoritmosCifradoSimetricoE))
      Catch ex As Exception
        Return System.Windows.DependencyProperty.UnsetValue
      End Try
    End Function

    ''' <summary>
    ''' Same pattern in reverse. A non-string value, a blank string or an unknown name all end as
    ''' UnsetValue, so the bound source property is left unchanged.
    ''' </summary>
    Public Function ConvertBack(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object Implements IValueConverter.ConvertBack
      Try
        Return Me.ConvertBack(CType(value, String))
      Catch ex As Exception
        Return System.Windows.DependencyProperty.UnsetValue
      End Try
    End Function

#Region "Miembros de IDisposable"

#Region " IDisposable Support "
    ''' <summary>
    ''' Only records that Dispose ran; the converter holds nothing to release.
    ''' </summary>
    Private _disposedValue As Boolean ' To detect redundant calls

    Protected Overridable Sub Dispose(disposing As Boolean)
      If Not Me._disposedValue Then

      End If
      Me._disposedValue = True
    End Sub

    ''' <summary>
    ''' Liberar recursos
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
      ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
      Dispose(True)
      GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

  End Class
End Namespace
