Namespace AMA.Common
    Partial Public NotInheritable Class WinAPI
        ''' <summary>CSIDL folder ids for GetFolderPath.</summary>
        Public Enum ShellFolder
            CommonDocuments = &H2E
        End Enum
    End Class
End Namespace
