' Classifies a FileSystemInfo as a file or a directory, and checks, sets and clears its attribute
' flags, re-reading the disk state before each check. Shared methods do the work. An instance
' wraps one FileSystemInfo, fixes its type at construction, and forwards to the shared methods
' through the Fsi property, which refreshes on every read. The Obsolete attribute is marked as an
' error, so any code that references this class fails to build.
Imports System.IO

Namespace Util.IO
<Obsolete("los atributos ya estan en una clse independiente, cuando la uses de nuevo escribela de nuevo con shared", True)>
Friend Class UtilFileSystemInfo

    Private _tipoRecurso As TipoRecursoE = TipoRecursoE.None
    Private _fsi As FileSystemInfo = Nothing

    ''' <summary>
    ''' GetTipoRecurso runs before the field is stored and throws ArgumentNullException for Nothing,
    ''' so a constructed instance always holds an object. TipoRecurso is never recomputed after
    ''' construction, even if the item on disk changes.
    ''' </summary>
    Public Sub New(fsi As FileSystemInfo)
        Me._tipoRecurso = GetTipoRecurso(fsi)
        Me._fsi = fsi
    End Sub

    Public ReadOnly Property TipoRecurso() As TipoRecursoE
        Get
            Return Me._tipoRecurso
        End Get
    End Property

    Public ReadOnly Property Fsi() As FileSystemInfo
        Get
            Me._fsi.Refresh()
            Return Me._fsi
        End Get
    End Property

    Public Function AttributesExist(atributoAComprobar As FileAttributes) As Boolean
        Return UtilFileSystemInfo.AttributesExist(Me.Fsi, atributoAComprobar)
    End Function ' ----

    Public Function AttributesAdd(atributoAñadir As FileAttributes) As Boolean
        Return UtilFileSystemInfo.AttributesAdd(Me.Fsi, atributoAñadir)
    End Function ' ----

    Public Function AttributesDelete(atributoABorrar As FileAttributes) As Boolean
        Return UtilFileSystemInfo.AttributesDelete(Me.Fsi, atributoABorrar)
    End Function ' ----
    ' ------------------------------------------------------------------
    ' --------- Funciones estáticas que comprueban atributos, -----------
    ' ---------------- de  objetos de tipo [IO.FileSystemInfo] -------------
    ' ------------------------------------------------------------------
    ' ---- Función: GetTipoRecurso
    ' ---------------------- Parámetro de entrada: Objeto [IO.FileSystemInfo]
    ' ---------------------- Retorno: Enumeración [TipoRecursoE]
    ' ------------------------------------------------------------------
    ' ---- SOBRECARGA - Función: GetTipoRecurso
    ' ---------------------- Parámetro de entrada:  String, directorio o fichero
    ' ---------------------- Retorno: Enumeración [TipoRecursoE]
    ' ------------------------------------------------------------------
    Public Shared Function GetTipoRecurso(fsi As FileSystemInfo) As TipoRecursoE
        ' Flags alone decide the type only when the object does not carry both Directory and
        ' Archive. In that case Archive, checked last, would win over Directory, and an object
        ' with only the Directory flag gives Directory. Each AttributesExist call refreshes the
        ' object first.
        If (fsi Is Nothing) Then
            Throw New ArgumentNullException("fsi", "El objeto [IO.FileSystemInfo] tiene un valor [Nothing]")
        End If

        Dim ret As TipoRecursoE = TipoRecursoE.None

        If (Not AttributesExist(fsi, FileAttributes.Directory) _
           OrElse
           Not AttributesExist(fsi, FileAttributes.Archive)) Then

            If ((fsi.Attributes And FileAttributes.Directory) = FileAttributes.Directory) Then
                ret = TipoRecursoE.Directory
            End If

            If ((fsi.Attributes And FileAttributes.Archive) = FileAttributes.Archive) Then
                ret = TipoRecursoE.Archive
            End If
        End If ' ----

        ' When no flag decided the type, as for a file whose attributes are just Normal or an
        ' object with both flags, the method falls back to asking the disk by full path.
        If (ret = TipoRecursoE.None) Then
            ret = GetTipoRecurso(fsi.FullName)
        End If

        Return ret
    End Function ' ----

    ''' <summary>
    ''' Returns None for a null or empty string, or for a path that names nothing on disk.
    ''' File.Exists is false for directories, so at most one branch sets the result.
    ''' </summary>
    Public Shared Function GetTipoRecurso(unDirectorioOFichero As String) As TipoRecursoE
        Dim ret As TipoRecursoE = TipoRecursoE.None

        If (Not String.IsNullOrEmpty(unDirectorioOFichero)) Then

            If (File.Exists(unDirectorioOFichero)) Then
                ret = TipoRecursoE.Archive
            End If

            If (Directory.Exists(unDirectorioOFichero)) Then
                ret = TipoRecursoE.Directory
            End If
        End If

        Return ret
    End Function

    Public Shared Function IsArchive(fsi As FileSystemInfo) As Boolean
        If (GetTipoRecurso(fsi) = TipoRecursoE.Archive) Then
            Return True
        Else
            Return False
        End If
    End Function ' ----

    Public Shared Function IsDiretory(fsi As FileSystemInfo) As Boolean
        If (GetTipoRecurso(fsi) = TipoRecursoE.Directory) Then
            Return True
        Else
            Return False
        End If
    End Function ' ----

    ''' <summary>
    ''' Every bit in the mask must be present: asking for ReadOnly Or Hidden on a file that has only
    ''' ReadOnly returns False.
    ''' </summary>
    Public Shared Function AttributesExist(fsi As FileSystemInfo, atributoAComprobar As FileAttributes) As Boolean
        If (fsi Is Nothing) Then
            Throw New ArgumentNullException("fsi", "El objeto [IO.FileSystemInfo] tiene un valor [Nothing]")
        End If

        fsi.Refresh()
        Return ((fsi.Attributes And atributoAComprobar) = atributoAComprobar)

    End Function ' ----

    ''' <summary>
    ''' Returns True only when it wrote something. If all the requested bits were already set, the
    ''' attributes are left untouched.
    ''' </summary>
    Public Shared Function AttributesAdd(fsi As FileSystemInfo, atributoAñadir As FileAttributes) As Boolean
        Dim ret As Boolean = False
        fsi.Refresh()
        If (Not AttributesExist(fsi, atributoAñadir)) Then
            fsi.Attributes = fsi.Attributes Or atributoAñadir
            ret = True
        End If

        Return ret
    End Function ' ----


    Public Shared Function AttributesDelete(fsi As FileSystemInfo, atributoABorrar As FileAttributes) As Boolean
        Dim ret As Boolean = False
        fsi.Refresh()
        If (AttributesExist(fsi, atributoABorrar)) Then
            ' Xor flips bits, and it clears them here only because the check above guarantees
            ' every requested bit is set. For example, ReadOnly Or Archive minus ReadOnly leaves
            ' Archive. If any requested bit is absent, nothing is written and the method returns
            ' False.
            fsi.Attributes = fsi.Attributes Xor atributoABorrar
            ret = True
        End If

        Return ret
    End Function ' ----

End Class
End Namespace
