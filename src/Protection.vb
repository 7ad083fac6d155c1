' Holds an archive encryption algorithm and password, copies them onto a ZipFile, and reports only
' the algorithm in Infos, never the password.
Imports Ionic.Zip

Public Class Protection

    ''' <summary>
    ''' Shared, mutable instance seen by every user of Protection.Defaults.
    ''' </summary>
    Public Shared Defaults As New Protection

    Sub New()
        Me.Reset()
    End Sub

    Public Property Encryption As EncryptionAlgorithm
    Public Property Password As String

    Sub Reset()
        Encryption = EncryptionAlgorithm.None
        Password = Nothing
    End Sub

    Sub CopyFrom(ByVal prot As Protection)
        Me.Encryption = prot.Encryption
        Me.Password = prot.Password
    End Sub

    Sub ApplyToZip(ByVal zip As ZipFile)
        zip.Encryption = Me.Encryption
        zip.Password = Me.Password
    End Sub

    Function Infos() As String
        Const info As String = "Protection : {0}"
        Return String.Format(info, Utilities.InfosString(Me.Encryption))
    End Function

End Class
