Namespace AMA.Common
Partial Class FormError
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region " Внешний вид Windows "
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents chkDetails As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblInnerMsg As System.Windows.Forms.Label
    Friend WithEvents cbSendError As System.Windows.Forms.CheckBox
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormError))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.lblInnerMsg = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.chkDetails = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.cbSendError = New System.Windows.Forms.CheckBox
        Me.pnlMain.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.lblInnerMsg)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Controls.Add(Me.lblMessage)
        Me.pnlMain.Controls.Add(Me.chkDetails)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.btnClose)
        Me.pnlMain.Controls.Add(Me.cbSendError)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(8, 8)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(550, 128)
        Me.pnlMain.TabIndex = 0
        '
        'lblInnerMsg
        '
        Me.lblInnerMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblInnerMsg.Location = New System.Drawing.Point(72, 56)
        Me.lblInnerMsg.Name = "lblInnerMsg"
        Me.lblInnerMsg.Size = New System.Drawing.Size(470, 36)
        Me.lblInnerMsg.TabIndex = 5
        Me.lblInnerMsg.UseMnemonic = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 32)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(72, 24)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(470, 32)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "[Описание ошибки]"
        Me.lblMessage.UseMnemonic = False
        '
        'chkDetails
        '
        Me.chkDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDetails.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDetails.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDetails.Location = New System.Drawing.Point(0, 96)
        Me.chkDetails.Name = "chkDetails"
        Me.chkDetails.Size = New System.Drawing.Size(120, 24)
        Me.chkDetails.TabIndex = 2
        Me.chkDetails.Text = "Подробнее"
        Me.chkDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(72, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "В приложении возникла ошибка."
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(427, 96)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Продолжить"
        '
        'cbSendError
        '
        Me.cbSendError.Text = "Отправить отчет об ошибках"
        Me.cbSendError.Location = New System.Drawing.Point(200, 96)
        Me.cbSendError.Checked = True
        Me.cbSendError.Size = New System.Drawing.Size(300, 23)
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.txtDetail)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.DockPadding.Bottom = 8
        Me.pnlDetail.DockPadding.Top = 8
        Me.pnlDetail.Location = New System.Drawing.Point(8, 136)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(550, 283)
        Me.pnlDetail.TabIndex = 1
        '
        'txtDetail
        '
        Me.txtDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDetail.Location = New System.Drawing.Point(0, 8)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetail.Size = New System.Drawing.Size(550, 267)
        Me.txtDetail.TabIndex = 1
        Me.txtDetail.Text = ""
        Me.txtDetail.WordWrap = False
        '
        'frmError
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(566, 427)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.pnlMain)
        Me.DockPadding.All = 8
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormError"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ошибка"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
#End Region

End Class
End Namespace
