''' <summary>
''' Lists five text-ellipsis formats, starting with None and Default.
''' </summary>
Public Enum FormatoElipsisE
    None
    [Default]
    EndEllipsis
    PathEllipsis
    WordEllipsis
End Enum
