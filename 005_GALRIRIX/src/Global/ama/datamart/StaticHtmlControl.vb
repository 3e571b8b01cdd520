Namespace Global.ama.datamart
    ''' <summary>HTML controls of the data mart pages.</summary>
    Public Class StaticHtmlControl
        ''' <summary>Folder the controls' HTML files are served from.</summary>
        Public Shared Web_root_directory_path As String
    End Class
End Namespace
