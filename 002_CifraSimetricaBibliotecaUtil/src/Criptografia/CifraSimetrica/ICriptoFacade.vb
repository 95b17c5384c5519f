Imports CifraSimetricaBiblioteca.Util.Numeros

Namespace Criptografia.CifraSimetrica
    ''' <summary>
    ''' Contract implemented by FacadeDll. It inherits IDisposable, so any implementation can be
    ''' used in a Using block.
    ''' </summary>
    Public Interface ICriptoFacade : Inherits IDisposable

        Function CifraTexto(textoEnClaro As String) As String
        Function DescifraTexto(textoCifrado As String) As String

        Sub CifraFichero(sourceFile As System.IO.FileInfo, targetFile As System.IO.FileInfo)
        Sub DescifraFichero(sourceFile As System.IO.FileInfo, targetFile As System.IO.FileInfo)

        ''' <summary>
        ''' Progress notifications; FacadeDll forwards them from its worker.
        ''' </summary>
        Event PorcentajeRealizado As EventHandler(Of PorcentajeRealizadoEventArgs)

    End Interface
End Namespace
