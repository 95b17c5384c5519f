' Names the kind of resource: none, a directory or an archive.
Namespace Util.IO
Public Enum TipoRecursoE
    None
    Directory
    Archive
End Enum
End Namespace
