Namespace AMA.Common
Partial Class FormPromptParam
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    Public WithEvents txtParam As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtParam = New System.Windows.Forms.TextBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.dtPicker = New Global.GALRIRIX.GARTARO.Common.DatePicker
        Me.cbNonVoting = New System.Windows.Forms.CheckBox
        Me.tipValidation = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtParam
        '
        Me.txtParam.Location = New System.Drawing.Point(8, 10)
        Me.txtParam.MaxLength = 255
        Me.txtParam.Name = "txtParam"
        Me.txtParam.Size = New System.Drawing.Size(388, 21)
        Me.txtParam.TabIndex = 0
        Me.txtParam.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(408, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "ОК"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(408, 40)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Отмена"
        '
        'dtPicker
        '
        Me.dtPicker.DateFormat = GALRIRIX.AMA.Common.Util.DateFormat.ShortDate
        Me.dtPicker.Location = New System.Drawing.Point(247, 12)
        Me.dtPicker.Name = "dtPicker"
        Me.dtPicker.Size = New System.Drawing.Size(16, 16)
        Me.dtPicker.TabIndex = 6
        Me.dtPicker.Visible = False
        '
        'cbNonVoting
        '
        Me.cbNonVoting.AutoSize = True
        Me.cbNonVoting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cbNonVoting.Location = New System.Drawing.Point(8, 40)
        Me.cbNonVoting.Name = "cbNonVoting"
        Me.cbNonVoting.Size = New System.Drawing.Size(159, 18)
        Me.cbNonVoting.TabIndex = 7
        Me.cbNonVoting.Text = "Не голосует"
        Me.cbNonVoting.UseVisualStyleBackColor = True
        Me.cbNonVoting.Visible = False
        '
        'tipValidation
        '
        Me.tipValidation.AutoPopDelay = 5000
        Me.tipValidation.InitialDelay = 500
        Me.tipValidation.ReshowDelay = 500
        '
        'FormPromptParam
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(510, 71)
        Me.Controls.Add(Me.dtPicker)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtParam)
        Me.Controls.Add(Me.cbNonVoting)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPromptParam"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Название"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtPicker As GALRIRIX.GARTARO.Common.DatePicker
    Friend WithEvents tipValidation As System.Windows.Forms.ToolTip
    Public WithEvents cbNonVoting As System.Windows.Forms.CheckBox
End Class
End Namespace
