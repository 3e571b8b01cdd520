Imports System.Windows.Forms
Imports System.Drawing


Namespace AMA.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMessageBox
    Inherits System.Windows.Forms.Form

    'Форма переопределяет метод Dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form. 
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMessageBox))
        Me.btnYes = New System.Windows.Forms.Button
        Me.btnNo = New System.Windows.Forms.Button
        Me.PnlWithButtons = New System.Windows.Forms.Panel
        Me.PnlWithIconAndText = New System.Windows.Forms.Panel
        Me.LblShowMessage = New System.Windows.Forms.Label
        CType(Me.PctrBoxWithIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlWithButtons.SuspendLayout()
        Me.PnlWithIconAndText.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PctrBoxWithIcon.BackColor = System.Drawing.SystemColors.Window
        Me.PctrBoxWithIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PctrBoxWithIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PctrBoxWithIcon.InitialImage = Nothing
        Me.PctrBoxWithIcon.Location = New System.Drawing.Point(0, 0)
        Me.PctrBoxWithIcon.Name = "PictureBox1"
        Me.PctrBoxWithIcon.Size = New System.Drawing.Size(50, 93)
        Me.PctrBoxWithIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PctrBoxWithIcon.TabIndex = 1
        Me.PctrBoxWithIcon.TabStop = False
        '
        'btnYes
        '
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnYes.Location = New System.Drawing.Point(198, 10)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(89, 26)
        Me.btnYes.TabIndex = 0
        Me.btnYes.Text = "Да"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNo.Location = New System.Drawing.Point(300, 10)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(89, 26)
        Me.btnNo.TabIndex = 1
        Me.btnNo.Text = "Нет"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'PnlWithButtons
        '
        Me.PnlWithButtons.Controls.Add(Me.btnNo)
        Me.PnlWithButtons.Controls.Add(Me.btnYes)
        Me.PnlWithButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlWithButtons.Font = New System.Drawing.Font("TimesNewRoman", 8.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.PnlWithButtons.Location = New System.Drawing.Point(0, 93)
        Me.PnlWithButtons.Name = "PnlButton"
        Me.PnlWithButtons.Size = New System.Drawing.Size(397, 48)
        Me.PnlWithButtons.TabIndex = 3
        '
        'Panel2
        '
        Me.PnlWithIconAndText.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.PnlWithIconAndText.Controls.Add(Me.PctrBoxWithIcon)
        Me.PnlWithIconAndText.Controls.Add(Me.LblShowMessage)
        Me.PnlWithIconAndText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlWithIconAndText.Location = New System.Drawing.Point(0, 0)
        Me.PnlWithIconAndText.Name = "PnlPictureBox"
        Me.PnlWithIconAndText.Width = 397
        Me.PnlWithIconAndText.TabIndex = 4
        Me.PnlWithIconAndText.AutoSize = True
        '
        'LblMessage
        '
        Me.LblShowMessage.BackColor = System.Drawing.SystemColors.Window
        Me.LblShowMessage.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblShowMessage.Font = New System.Drawing.Font("TimesNewRoman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LblShowMessage.Location = New System.Drawing.Point(80, 0)
        Me.LblShowMessage.Name = "LblMessage"
        Me.LblShowMessage.Height = Me.LblShowMessage.PreferredHeight
        Me.LblShowMessage.Width = 335
        Me.LblShowMessage.TabIndex = 0
        Me.LblShowMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormMessageBox
        '
        Me.AcceptButton = Me.btnYes
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.Alert
        Me.AllowDrop = True
        Me.AutoSize = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CancelButton = Me.btnNo
        Me.Size = New System.Drawing.Size(416, 173)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlWithIconAndText)
        Me.Controls.Add(Me.PnlWithButtons)
        Me.Font = New System.Drawing.Font("TimesNewRoman", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PctrBoxWithIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlWithButtons.ResumeLayout(False)
        Me.PnlWithIconAndText.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.ResizeRedraw = True

    End Sub
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PnlWithButtons As System.Windows.Forms.Panel
    Friend WithEvents PnlWithIconAndText As System.Windows.Forms.Panel
    Friend WithEvents LblShowMessage As System.Windows.Forms.Label
    Friend WithEvents PctrBoxWithIcon As System.Windows.Forms.PictureBox = New System.Windows.Forms.PictureBox
End Class
End Namespace
