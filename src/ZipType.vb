''' <summary>
''' Three zip kinds, with SimpleZip first and so the default zero value.
''' </summary>
Public Enum ZipType
    SimpleZip
    SplitZip
    SfxZip
End Enum
