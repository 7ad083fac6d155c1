' Collects the settings for a self-extracting archive and turns them into a DotNetZip
' SelfExtractorSaveOptions. Reset fills the defaults, including an icon path from
' Utilities.DefaultSfxIcon and the desktop as the extraction folder. CopyFrom duplicates another
' instance, and SfxSaveOptions builds a fresh options object on each call. The chosen Flavor
' decides which of Quiet, Title and IconFile reach that object.
Imports Ionic.Zip

Public Class SfxOptions

    Public Shared Defaults As New SfxOptions

    Sub New()
        Me.Reset()
    End Sub

    Public Property Name As String
    Public Property Version As String
    Public Property Copyright As String
    Public Property Description As String
    Public Property Flavor As SelfExtractorFlavor
    Public Property Quiet As Boolean
    Public Property Title As String
    Public Property IconFile As String
    ''' <summary>
    ''' Stored as a special-folder identifier, not a path; the path is resolved only when
    ''' SfxSaveOptions runs.
    ''' </summary>
    Public Property ExtractLocation As Environment.SpecialFolder
    Public Property ExtractExistingAction As ExtractExistingFileAction
    Public Property CompilerSwitches As String
    Public Property Command As String
    Public Property RemoveUnpacked As Boolean

    Sub Reset()
        Name = ""
        Version = ""
        Copyright = ""
        Description = ""
        Flavor = SelfExtractorFlavor.ConsoleApplication
        Quiet = False
        Title = Nothing
        IconFile = Utilities.DefaultSfxIcon()
        ExtractLocation = Environment.SpecialFolder.Desktop
        ExtractExistingAction = ExtractExistingFileAction.Throw
        CompilerSwitches = Nothing
        Command = Nothing
        RemoveUnpacked = False
    End Sub

    Sub CopyFrom(ByVal so As SfxOptions)
        Name = so.Name
        Version = so.Version
        Copyright = so.Copyright
        Description = so.Description
        Flavor = so.Flavor
        Quiet = so.Quiet
        Title = so.Title
        IconFile = so.IconFile
        ExtractLocation = so.ExtractLocation
        ExtractExistingAction = so.ExtractExistingAction
        CompilerSwitches = so.CompilerSwitches
        Command = so.Command
        RemoveUnpacked = so.RemoveUnpacked
    End Sub

    Function SfxSaveOptions() As SelfExtractorSaveOptions
        Dim sfxop As New SelfExtractorSaveOptions
        sfxop.ProductName = Name
        sfxop.ProductVersion = Version
        sfxop.Copyright = Copyright
        sfxop.Description = Description
        sfxop.Flavor = Flavor
        ' The console flavor uses only Quiet; any other flavor uses Title and IconFile instead, so
        ' values of the unused group are dropped.
        If sfxop.Flavor = SelfExtractorFlavor.ConsoleApplication Then
            sfxop.Quiet = Quiet
        Else
            sfxop.SfxExeWindowTitle = Title
            sfxop.IconFile = IconFile
        End If
        sfxop.AdditionalCompilerSwitches = CompilerSwitches
        sfxop.PostExtractCommandLine = Command
        sfxop.ExtractExistingFile = ExtractExistingAction
        sfxop.RemoveUnpackedFilesAfterExecute = RemoveUnpacked
        ' Resolved on the machine and account running this call; for example, Desktop becomes that
        ' user's desktop folder path.
        sfxop.DefaultExtractDirectory = Environment.GetFolderPath(ExtractLocation)
        Return sfxop
    End Function

End Class
