' Prompts modally for one text value. When a list is given, the value is checked for duplicates
' against it, and a date picker is shown when the starting text is a short date. The shared Show
' overloads build the form, set the mode flags and list, and show it. They return the trimmed
' text, or String.Empty on cancel or blank input. The second overload also passes a non-voting
' flag back and forth through a checkbox. Load decides whether date mode is on, and every text
' edit reruns Validate to enable or disable OK.
Namespace AMA.Common
Public Class FormPromptParam

#Region " Declare "

    Friend IsRenameRoot As Boolean
    Friend IsFolder As Boolean
    ''' <summary>
    ''' Holds a lowercased copy of the caller's values, so the duplicate check ignores case.
    ''' </summary>
    Friend list_values As List(Of String)

#End Region

#Region "Constructor"

    Public Sub New()
        'Необходимо для поддержки конструктора форм Windows. 
        Me.InitializeComponent()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Cancel and blank input both return String.Empty. Text made only of spaces passes the
    ''' untrimmed emptiness check and is then trimmed to String.Empty, and " Docs " comes back as
    ''' "Docs".
    ''' </summary>
    Public Overloads Shared Function Show(ByVal Parent As IWin32Window, ByVal Title As String, ByVal Text As String, Optional ByVal IsRenameRoot As Boolean = False, Optional ByVal list_values As List(Of String) = Nothing, Optional ByVal IsFolder As Boolean = False) As String
        Using Prompt As New FormPromptParam
        Prompt.IsRenameRoot = IsRenameRoot
        Prompt.IsFolder = IsFolder
        Prompt.Text = Title
        ' The list is set before txtParam.Text because assigning the text raises TextChanged,
        ' which runs Validate against list_values.
        If list_values IsNot Nothing Then Prompt.SetListValues(list_values)
        Prompt.txtParam.Text = Text
        If Prompt.ShowDialog(Parent) = DialogResult.Cancel OrElse Prompt.txtParam.Text = String.Empty Then
            Return String.Empty
        Else
            Return Prompt.txtParam.Text.Trim()
        End If
        End Using
    End Function

    ''' <summary>
    ''' isNonVoting is written back only when the dialog ends with OK and non-empty text. Otherwise
    ''' the caller's value is left unchanged.
    ''' </summary>
    Public Overloads Shared Function Show(ByVal Parent As IWin32Window, ByVal Title As String, ByVal Text As String, ByRef isNonVoting As Boolean, Optional ByVal IsRenameRoot As Boolean = False, Optional ByVal list_values As List(Of String) = Nothing, Optional ByVal showNonVoting As Boolean = False) As String
        Using Prompt As New FormPromptParam
        Prompt.IsRenameRoot = IsRenameRoot
        Prompt.IsFolder = False
        Prompt.Text = Title
        If list_values IsNot Nothing Then Prompt.SetListValues(list_values)
        Prompt.txtParam.Text = Text
        Prompt.cbNonVoting.Visible = showNonVoting
        Prompt.cbNonVoting.Checked = isNonVoting
        If Prompt.ShowDialog(Parent) = DialogResult.Cancel OrElse Prompt.txtParam.Text = String.Empty Then
            Return String.Empty
        Else
            isNonVoting = Prompt.cbNonVoting.Checked
            Return Prompt.txtParam.Text.Trim()
        End If
        End Using
    End Function

    Private Sub FormPromptParam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The date picker is shown only when the starting text is a short date and the prompt is
        ' not for a folder. In that case the text box and the form are narrowed to make room for
        ' it.
        If Not Util.IsDateString(Me.txtParam.Text.Trim(), Util.DateFormat.ShortDate) Or IsFolder Then
            Me.dtPicker.Visible = False
        Else
            Me.dtPicker.Visible = True
            Me.txtParam.Width = 234
            Me.Width -= 136
        End If
    End Sub

    Public Sub SetListValues(ByVal list_values As List(Of String))
        ' For example, {"Docs"} is stored as {"docs"}.
        Me.list_values = (From i In list_values Select i.ToString.ToLower).ToList
    End Sub

    ''' <summary>
    ''' Checks run in priority order. In date mode only the date format is checked. Otherwise, with
    ''' a list, a duplicate is marked as an error and a new value must pass the required check. With
    ''' neither, no check is added.
    ''' </summary>
    Private Function Validate() As Boolean
        Dim _context As New Validation.ValidationContext(Me.tipValidation)
        If Me.dtPicker.Visible Then
            _context.ValidateDate(Me.txtParam, False)
        ElseIf Me.list_values IsNot Nothing Then
            ' For example, with the list {"docs"}, typing " Docs " trims and lowercases to "docs",
            ' which matches and is marked as a duplicate.
            If (Me.list_values.Contains(Me.txtParam.Text.Trim().ToLower())) Then
                ' IsRenameRoot chooses the folder-name message over the generic duplicate message.
                If Me.IsRenameRoot Then
                    _context.MarkError(Me.txtParam, "Папка с таким именем уже существует")
                Else
                    _context.MarkError(Me.txtParam, "Уже есть такая запись")
                End If
            Else
                _context.ValidateRequired(Me.txtParam, -1, False)
            End If
        End If
        Return _context.Validated
    End Function

#End Region

#Region " Handlers "

    Private Sub txtParam_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParam.TextChanged
        ' dtPicker visibility is only set in Load, so edits made before the form loads are
        ' validated without date mode.
        Me.btnOK.Enabled = Me.Validate()
    End Sub

#End Region

End Class
End Namespace
