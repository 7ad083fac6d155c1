''' <summary>
''' Five action values; Delete, Clear and Clean match the IContainable methods of the same names.
''' </summary>
Public Enum DesignAction
    ImportFiles
    ImportFolder
    Delete
    Clear
    Clean
End Enum
