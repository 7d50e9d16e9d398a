''' <summary>
''' Ignore comes first, so it is the default value zero.
''' </summary>
Public Enum ExecuteType
    Ignore
    Skip
    Download
    Replace
    Delete
End Enum
