Namespace AMA.Common
Partial Class PhonePicker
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

    Friend WithEvents txtPhoneCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCell As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtEmail As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPhoneCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCell = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtPhoneCode
        '
        Me.txtPhoneCode.Location = New System.Drawing.Point(112, 3)
        Me.txtPhoneCode.MaxLength = 10
        Me.txtPhoneCode.Name = "txtPhoneCode"
        Me.txtPhoneCode.Size = New System.Drawing.Size(136, 20)
        Me.txtPhoneCode.TabIndex = 10
        Me.txtPhoneCode.Text = ""
        Me.txtPhoneCode.WordWrap = False
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(4, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Телефонный код:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(360, 3)
        Me.txtFax.MaxLength = 25
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(136, 20)
        Me.txtFax.TabIndex = 30
        Me.txtFax.Text = ""
        Me.txtFax.WordWrap = False
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Location = New System.Drawing.Point(272, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 16)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Факс: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCell
        '
        Me.txtCell.Location = New System.Drawing.Point(360, 27)
        Me.txtCell.MaxLength = 25
        Me.txtCell.Name = "txtCell"
        Me.txtCell.Size = New System.Drawing.Size(136, 20)
        Me.txtCell.TabIndex = 40
        Me.txtCell.Text = ""
        Me.txtCell.WordWrap = False
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Location = New System.Drawing.Point(272, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 16)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Мобильный: "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(112, 27)
        Me.txtPhone.MaxLength = 100
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(136, 20)
        Me.txtPhone.TabIndex = 20
        Me.txtPhone.Text = ""
        Me.txtPhone.WordWrap = False
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label15.Location = New System.Drawing.Point(4, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Телефон: "
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(112, 51)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(136, 20)
        Me.txtEmail.TabIndex = 20
        Me.txtEmail.Text = ""
        Me.txtEmail.WordWrap = False
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label16.Location = New System.Drawing.Point(4, 55)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Эл. почта: "
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PhonePicker
        '
        Me.Controls.Add(Me.txtPhoneCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtCell)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label16)
        Me.Name = "PhonePicker"
        Me.Size = New System.Drawing.Size(500, 74)
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
