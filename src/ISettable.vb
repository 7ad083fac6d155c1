''' <summary>
''' Gives access to an EntrySettings object and a parameterless InheritEntrySettings operation.
''' </summary>
Public Interface ISettable
    ReadOnly Property EntrySettings As EntrySettings
    Sub InheritEntrySettings()
End Interface
