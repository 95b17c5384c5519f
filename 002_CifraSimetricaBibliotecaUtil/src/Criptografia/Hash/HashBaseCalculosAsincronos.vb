Imports System.Threading.Tasks
Imports System.Windows.Input
Namespace Criptografia.Hash

    ''' <summary>
    ''' Lets the inherited CalculoSincrono run either on a cancellable task or inline, chosen
    ''' through ICommand.Execute. CalculoAsincrono creates the scheduler, factory, token source and
    ''' task fields, and the other members read them.
    ''' </summary>
    <Serializable()>
    Public MustInherit Class HashBaseCalculosAsincronos : Inherits HashBase : Implements IHashCalculosAsincronos

#Region "     constructores "

        ''' <summary>
        ''' For subclasses that supply their stream after their own checks.
        ''' </summary>
        Protected Sub New(tipoValorHash As HashMetodosE)
            MyBase.New(tipoValorHash)
        End Sub

        Public Sub New(fs As System.IO.Stream, tipoValorHash As HashMetodosE)
            MyBase.New(fs, tipoValorHash)
        End Sub

#End Region

#Region "     Metodos        "
        ''' <summary>
        ''' inicia el calculo asincrono
        ''' </summary>
        Public Function CalculoAsincrono() As Task Implements IHashCalculosAsincronos.CalculoAsincrono

            ' Captures the caller's scheduler. Outside any task, TaskScheduler.Current is the
            ' default thread-pool scheduler.
            _agenda = TaskScheduler.Current

            ' Each run gets a new token source, so a cancel issued against an earlier run does not
            ' reach this one.
            CreateCancellation()

            _factoriaTareas = New TaskFactory(_tokenCancelacionSource.Token, TaskCreationOptions.None, TaskContinuationOptions.None, _agenda)

            ' LongRunning hints that the task should get a dedicated thread. The token cancels the
            ' task only while it is still queued, leaving it in the Canceled state.
            _tareaLocal = _factoriaTareas.StartNew(accionDelegado(),
                                                   _tokenCancelacionSource.Token,
                                                   TaskCreationOptions.LongRunning,
                                                   _agenda)

            ' The task is kept in _tareaLocal for WaitTask, CancelTask and the status members. A
            ' second call replaces it.
            Return _tareaLocal

        End Function

        ''' <summary>
        ''' The inherited synchronous calculation becomes the task body; it receives no token.
        ''' </summary>
        Private Function accionDelegado() As Action
            Return AddressOf Me.CalculoSincrono
        End Function

        ''' <summary>
        ''' espera a que se complete la tarea
        ''' </summary>
        Public Sub WaitTask() Implements IHashCalculosAsincronos.WaitTask

            ' Returns at once if no task was ever started or the task has already finished.
            If _tareaLocal Is Nothing Then Exit Sub

            If _tareaLocal.IsCompleted Then Exit Sub

            Try

                ' Exceptions from inside the task arrive wrapped in an AggregateException, and the
                ' Catch rethrows it unchanged.
                Task.WaitAll(_tareaLocal)

            Catch ex As Exception

                Throw
            End Try

        End Sub

        ''' <summary>
        ''' da como trminado el calculo asincrono
        ''' </summary>
        Public Function CalculoAsincronoIsCompleted() As Boolean Implements IHashCalculosAsincronos.CalculoAsincronoIsCompleted

            ' Returns True when no task has been started, so a caller polling before the first run
            ' does not wait forever.
            Dim completado As Boolean = True
            If _tareaLocal IsNot Nothing Then
                completado = _tareaLocal.IsCompleted
            End If

            Return completado

        End Function

        Public ReadOnly Property IsCancelled As Boolean Implements IHashCalculosAsincronos.IsCancelled
            Get
                ' False before the first start. After that it reflects the token, even if the task
                ' has already completed.
                If _tareaLocal Is Nothing Then Return False

                Return _tokenCancelacionSource.IsCancellationRequested
            End Get
        End Property

        ''' <summary>
        ''' crea la variable de control del token de la cancelacion de la Task
        ''' </summary>
        Private Sub CreateCancellation()
            ' A source left from an earlier run is released with its registration.
            If _tokenCancelacionSource IsNot Nothing Then _tokenCancelacionSource.Dispose()
            _tokenCancelacionSource = New Threading.CancellationTokenSource()
            ' The callback only traces. Passing True makes it run through the synchronization
            ' context captured at registration, when there is one.
            _tokenCancelacionSource.Token.Register(AddressOf Me.ejecutarAlCancelarElProcesoDelegado, True)
        End Sub

        Private Sub ejecutarAlCancelarElProcesoDelegado()
            Trace.WriteLine("TaskCancelled")
        End Sub
        ''' <summary>
        ''' Cancelda lso resultados del Task 
        ''' </summary>
        Public Sub CancelTask() Implements IHashCalculosAsincronos.CancelTask
            ' Does nothing before the first start. Cancel runs the registered trace callback on
            ' this thread.
            If _tareaLocal Is Nothing Then Exit Sub

            ' The task sees the cancellation through its token; the caller's thread goes on.
            _tokenCancelacionSource.Cancel()

        End Sub

        ''' <summary>
        ''' ejecuta un calculo pudiendo ser este sincrono o asincrono
        ''' </summary>
        ''' <param name="parameter">FormaCalculosE</param>
        Public Sub Execute(parameter As Object) Implements ICommand.Execute

            ' The inherited CanExecute, called with Nothing, gates every path.
            If Not Me.CanExecute(Nothing) Then Return

            If parameter Is Nothing Then

                CalculoSincrono()

                Return

            End If

            Try

                ' Only the two FormaCalculosE values start work; any other numeric value falls
                ' through with no calculation.
                Select Case CType(parameter, FormaCalculosE)

                    Case FormaCalculosE.Sincrono
                        CalculoSincrono()

                    Case FormaCalculosE.Asincrono
                        CalculoAsincrono()

                End Select

            Catch ex As Exception

                ' Any exception raised inside the Try leads to one synchronous run here. That
                ' includes a parameter that cannot convert, a failed task start, or a throw from
                ' the Sincrono case itself.
                CalculoSincrono()

            End Try

        End Sub
#End Region

#Region "     IDisposable Support "

        ''' <summary>
        ''' Checks the task state up to eleven times, spinning about one second between checks.
        ''' Disposing while a task runs can therefore block for roughly ten seconds.
        ''' </summary>
        Private Sub DisposeObjetosAdministrados()
            If _tareaLocal IsNot Nothing Then
                Dim salirDelBucle As Boolean = False
                Dim nroVeces As Integer = 0
                Dim ahora As DateTime = Date.Now

                While Not salirDelBucle
                    If _tareaLocal.Status = TaskStatus.RanToCompletion OrElse
                   _tareaLocal.Status = TaskStatus.Faulted OrElse
                   _tareaLocal.Status = TaskStatus.Canceled Then

                        salirDelBucle = True

                        Exit While
                    End If
                    nroVeces += 1

                    If nroVeces > 10 Then Exit While

                    ' espera 1 segundo
                    ahora = DateTime.Now.AddSeconds(1)
                    ' Spins on the clock rather than sleeping, so the thread stays busy for the
                    ' whole second.
                    Do
                    Loop While ahora > DateTime.Now
                End While

                ' The task is disposed only if it reached a final state within the first ten
                ' checks. Otherwise the reference is simply dropped.
                If nroVeces < 10 Then
                    _tareaLocal.Dispose()
                End If

                _tareaLocal = Nothing
            End If

            If _agenda IsNot Nothing Then
                _agenda = Nothing
            End If

            If _tokenCancelacionSource IsNot Nothing Then
                _tokenCancelacionSource.Dispose()
                _tokenCancelacionSource = Nothing
            End If

            If _factoriaTareas IsNot Nothing Then
                _factoriaTareas = Nothing
            End If

        End Sub

        ''' <summary>
        ''' Evento controlado para cuando el objeto ha quedado liberado
        ''' </summary>
        Public Property IsDisposed() As Boolean
            Get
                Return _isDisposed
            End Get
            Private Set(value As Boolean)
                _isDisposed = value
            End Set
        End Property


        ''' <summary>
        ''' Managed cleanup happens only when True is passed. The parameterless Dispose then runs in
        ''' either case, and the Finally marks the object disposed and suppresses finalization even
        ''' if cleanup threw.
        ''' </summary>
        Protected Overridable Overloads Sub Dispose(quienLLama As Boolean)
            If Not Me.IsDisposed Then
                Try
                    If quienLLama Then
                        ' Elimina los objetos administrados 
                        DisposeObjetosAdministrados()
                    End If

                    Dispose()
                Finally
                    Me.IsDisposed = True

                    ' quita del finalizador gc la llamada a este objeto
                    GC.SuppressFinalize(Me)
                End Try
            End If
        End Sub


#End Region


#Region "         variables globales del objeto       "

        Private _factoriaTareas As TaskFactory = Nothing
        ''' <summary>
        ''' Stays Nothing until the first CalculoAsincrono.
        ''' </summary>
        Private _tareaLocal As Task = Nothing
        Private _isDisposed As Boolean
        Private _agenda As TaskScheduler
        Private _tokenCancelacionSource As Threading.CancellationTokenSource
#End Region


    End Class
End Namespace
