Imports CifraSimetricaBiblioteca.Util
Imports CifraSimetricaBiblioteca.Util.Criptografia.CifraSimetrica
Imports CifraSimetricaBiblioteca.Util.Log
Imports CifraSimetricaBiblioteca.Util.Numeros

Namespace Global.CifraSimetricaBiblioteca
    ''' <summary>
    ''' Wraps one CifradorSimetricoHaceTrabajo worker. The constructors decide how the key and IV
    ''' are supplied, every other member passes through to the worker, and Dispose releases it.
    ''' </summary>
    Public Class FacadeDll : Implements IDisposable, ICriptoFacade

#Region " Construtores "
        ''' <summary>
        ''' Takes the key and IV that AuxClaves.GetClaves derives from the seed word. The worker
        ''' gets the algorithm stored in that result, not the argument itself. Any failure is
        ''' rethrown as CifraSimetricaException, keeping the original message and inner exception.
        ''' </summary>
        Public Sub New(algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, palabraSemilla As String)
            Try
                Dim objScClave As CifraSimetricaClave = AuxClaves.GetClaves(algoritmoDeCifrado, palabraSemilla)
                _objClaseContenida = New CifradorSimetricoHaceTrabajo(objScClave.AlgoritmoDeCifrado, objScClave.KeyMatriz, objScClave.IVMatriz)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Sub
        ''' <summary>
        ''' Hands the key and IV arrays straight to the worker. Whatever the worker throws is
        ''' rewrapped in CifraSimetricaException.
        ''' </summary>
        Public Sub New(algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, keyBytes As Byte(), ivBytes As Byte())
            Try
                _objClaseContenida = New CifradorSimetricoHaceTrabajo(algoritmoDeCifrado, keyBytes, ivBytes)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Like the byte-array constructor, but the key and IV reach the worker's string overload
        ''' as hexadecimal text.
        ''' </summary>
        Public Sub New(algoritmoDeCifrado As AlgoritmosCifradoSimetricoE, keyCadenaHexadecimal As String, ivCadenaHexadecimal As String)
            Try
                _objClaseContenida = New CifradorSimetricoHaceTrabajo(algoritmoDeCifrado, keyCadenaHexadecimal, ivCadenaHexadecimal)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Sub
#End Region


#Region " Propiedades "
        ''' <summary>
        ''' Every property reads through the worker. Dispose sets the worker to Nothing, so reading
        ''' any property afterwards throws NullReferenceException.
        ''' </summary>
        Public ReadOnly Property Key As String
            Get
                Return _objClaseContenida.Key
            End Get
        End Property

        Public ReadOnly Property KeyMatriz As Byte()
            Get
                Return _objClaseContenida.KeyMatriz
            End Get
        End Property

        Public ReadOnly Property IVMatriz As Byte()
            Get
                Return _objClaseContenida.IVMatriz
            End Get
        End Property

        Public ReadOnly Property IV As String
            Get
                Return _objClaseContenida.IV
            End Get
        End Property

        Public ReadOnly Property AlgoritmoDeCifrado As AlgoritmosCifradoSimetricoE
            Get
                Return _objClaseContenida.AlgoritmoDeCifrado
            End Get
        End Property
#End Region

#Region " Metodos "
        ''' <summary>
        ''' Asks CifraSimetricaClave for a fresh key for this instance's algorithm. The result is
        ''' only returned; the worker keeps the key it was built with.
        ''' </summary>
        Public Function GenerateKey() As Byte()
            Return CifraSimetricaClave.GenerateKey(_objClaseContenida.AlgoritmoDeCifrado)
        End Function

        ''' <summary>
        ''' Same as GenerateKey, but for an IV; the worker's IV does not change either.
        ''' </summary>
        Public Function GenerateIV() As Byte()
            Return CifraSimetricaClave.GenerateIV(_objClaseContenida.AlgoritmoDeCifrado)
        End Function

        ''' <summary>
        ''' Encryption and decryption both call the worker's single text overload of Codificar and
        ''' differ only in the CryptoActionE value. Callers only ever see CifraSimetricaException.
        ''' </summary>
        Public Function CifraTexto(textoEnClaro As String) As String Implements ICriptoFacade.CifraTexto
            Try
                Return _objClaseContenida.Codificar(textoEnClaro, CryptoActionE.Cifra)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Function
        Public Function DescifraTexto(textoCifrado As String) As String Implements ICriptoFacade.DescifraTexto
            Try
                Return _objClaseContenida.Codificar(textoCifrado, CryptoActionE.Descifra)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Function

        ''' <summary>
        ''' The file variants use the FileInfo overload of Codificar, reading sourceFile and writing
        ''' targetFile.
        ''' </summary>
        Public Sub CifraFichero(sourceFile As System.IO.FileInfo, targetFile As System.IO.FileInfo) Implements ICriptoFacade.CifraFichero
            Try
                _objClaseContenida.Codificar(sourceFile, targetFile, CryptoActionE.Cifra)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Sub
        Public Sub DescifraFichero(sourceFile As System.IO.FileInfo, targetFile As System.IO.FileInfo) Implements ICriptoFacade.DescifraFichero
            Try
                _objClaseContenida.Codificar(sourceFile, targetFile, CryptoActionE.Descifra)
            Catch ex As Exception
                Throw New CifraSimetricaException(ex.Message, ex)
            End Try
        End Sub

#End Region

#Region " Eventos "
        Public Event PorcentajeRealizado As EventHandler(Of PorcentajeRealizadoEventArgs) Implements ICriptoFacade.PorcentajeRealizado
        ''' <summary>
        ''' Re-raises the worker's progress event with the worker as sender, not this facade. A
        ''' handler that compares sender with the facade will not find a match.
        ''' </summary>
        Private Sub _objClaseContenida_PorcentajeRealizado(sender As Object, e As PorcentajeRealizadoEventArgs) Handles _objClaseContenida.PorcentajeRealizado
            RaiseEvent PorcentajeRealizado(sender, e)
        End Sub
#End Region

#Region " Aportacion propia al ciclo vida "
        ''' <summary>
        ''' Evento controlado para cuando el objeto ha quedado liberado
        ''' </summary>
        Public Event Disposed As EventHandler(Of EventArgs)

        ''' <summary>
        ''' Raised at the end of the first Dispose, including one started by the finalizer.
        ''' </summary>
        Protected Sub OnDisposed()
            RaiseEvent Disposed(Me, New EventArgs)
        End Sub

        Public ReadOnly Property IsDisposed As Boolean
            Get
                Return _disposedValue
            End Get
        End Property
#End Region

#Region "  IDisposable Support "
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
        End Sub
        ''' <summary>
        ''' The finalizer passes False, so the worker is not touched. Only the flag, the finalizer
        ''' wait and the Disposed event run.
        ''' </summary>
        Protected Overrides Sub Finalize()
            Dispose(False)
        End Sub

        Protected Overridable Sub Dispose(realizado As Boolean)
            ' The flag is set before any release, so a second call from Dispose or from the
            ' finalizer does nothing.
            If Not _disposedValue Then
                ' Nunca puede volver a ejecutarse
                _disposedValue = True

                ' Only an explicit Dispose suppresses finalization and releases the worker. On
                ' both paths GC.WaitForPendingFinalizers then blocks the calling thread until
                ' queued finalizers have run.
                If realizado Then
                    ' No deseo que este objeto vuelva a ser ser llamado. Dispone "clear all" objetos
                    ' administrados 
                    GC.SuppressFinalize(Me)

                    ' - Libera recursos administrados 
                    If _objClaseContenida IsNot Nothing Then
                        ' Checks IsDisposed so this path never disposes the worker a second time.
                        If Not _objClaseContenida.IsDisposed Then
                            _objClaseContenida.Dispose()
                        End If
                        _objClaseContenida = Nothing
                    End If
                End If

                ' Libera la memoria
                GC.WaitForPendingFinalizers()

                ' lanza el evento de mi objeto
                OnDisposed()
            End If
        End Sub

        Private _disposedValue As Boolean ' Detectar llamadas redundantes
#End Region

        ''' <summary>
        ''' Declared WithEvents so the Handles clause above subscribes to its progress. Setting it
        ''' to Nothing detaches that handler.
        ''' </summary>
        Private WithEvents _objClaseContenida As CifradorSimetricoHaceTrabajo

    End Class
End Namespace
