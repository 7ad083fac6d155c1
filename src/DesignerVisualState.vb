''' <summary>
''' Ten states, where folder, zip and zip-file node selections each split into full and empty
''' variants.
''' </summary>
Public Enum DesignerVisualState
    Initial
    Suspended
    FileNodeSelected
    FolderNodeFullSelected
    FolderNodeEmptySelected
    ZipNodeFullSelected
    ZipNodeEmptySelected
    ZipFileNodeFullSelected
    ZipFileNodeEmptySelected
    Creating
End Enum
