Namespace AMA.Common
Partial Class PointValidate
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents lblNotValid As System.Windows.Forms.Label
    Friend WithEvents tipValidation As System.Windows.Forms.ToolTip

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblNotValid = New System.Windows.Forms.Label()
        Me.tipValidation = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblNotValid
        '
        Me.lblNotValid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblNotValid.ForeColor = System.Drawing.Color.Red
        Me.lblNotValid.Location = New System.Drawing.Point(0, 0)
        Me.lblNotValid.Name = "lblNotValid"
        Me.lblNotValid.Size = New System.Drawing.Size(11, 12)
        Me.lblNotValid.TabIndex = 43
        Me.lblNotValid.Text = "•"
        '
        'PointValidate
        '
        Me.Controls.Add(Me.lblNotValid)
        Me.Name = "PointValidate"
        Me.Size = New System.Drawing.Size(11, 14)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
