Imports System.IO
Imports System.Threading.Tasks
Imports System.Windows.Input

Namespace Criptografia.Hash

    ''' <summary>
    '''     esta interface es la generica para los calculos [hash], ya sea para calculos síncronos como asíncronos
    ''' </summary>
    Public Interface IHashCalculos : Inherits ICommand, IDisposable
        ''' <summary>
        ''' flujo de bytes del que se quiere el hash
        ''' </summary>
        Property Stream As Stream

        ReadOnly Property ValorHashMetodoCalculo As HashMetodosE
        ReadOnly Property ValorHashToCadena As String
        ReadOnly Property ValorHashToMatrizBytes As Byte()

        ''' <summary>
        ''' Realizar un calculo del valor [hash]
        ''' </summary>
        Sub CalculoSincrono()

        ''' <summary>
        ''' Pre-formatea los resultados en una cadena
        ''' </summary>
        Function ToInforme() As String

    End Interface

    ''' <summary>
    '''     Define los metodos para la generación asincrona/sincrona, 
    ''' </summary>
    Public Interface IHashCalculosAsincronos : Inherits IHashCalculos

        ''' <summary>
        ''' realizar el calculo del valor [hash] de forma asincrona
        ''' </summary>
        Function CalculoAsincrono() As Task

        ''' <summary>
        ''' espera a que se complete la tarea que realiza el calculo del valor [hash]
        ''' </summary>
        Sub WaitTask()

        ''' <summary>
        ''' indica que ha terminado el proceso del que se quieren obtener los resultados
        ''' </summary>
        Function CalculoAsincronoIsCompleted() As Boolean

        ''' <summary>
        ''' indica si se ha cancelado el proceso
        ''' </summary>
        ReadOnly Property IsCancelled As Boolean
        ''' <summary>
        ''' cancelar la tarea
        ''' </summary>
        Sub CancelTask()

    End Interface

End Namespace
