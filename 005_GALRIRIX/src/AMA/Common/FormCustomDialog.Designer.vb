Namespace AMA.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCustomDialog
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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
        Me.panelWithButtons = New System.Windows.Forms.Panel()
        Me.btnText1 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnText2 = New System.Windows.Forms.Button()
        Me.lblCustomMessageText = New System.Windows.Forms.Label()
        Me.pictureCustom = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panelWithButtons.SuspendLayout()
        CType(Me.pictureCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelWithButtons
        '
        Me.panelWithButtons.BackColor = System.Drawing.SystemColors.Control
        Me.panelWithButtons.Controls.Add(Me.btnText1)
        Me.panelWithButtons.Controls.Add(Me.btnCancel)
        Me.panelWithButtons.Controls.Add(Me.btnText2)
        Me.panelWithButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelWithButtons.Location = New System.Drawing.Point(0, 85)
        Me.panelWithButtons.Name = "panelWithButtons"
        Me.panelWithButtons.Size = New System.Drawing.Size(333, 48)
        Me.panelWithButtons.TabIndex = 3
        '
        'btnText1
        '
        Me.btnText1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnText1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnText1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnText1.Location = New System.Drawing.Point(12, 13)
        Me.btnText1.Name = "btnText1"
        Me.btnText1.Size = New System.Drawing.Size(96, 24)
        Me.btnText1.TabIndex = 1
        Me.btnText1.AutoSize = True
        Me.btnText1.Text = "customText1"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(225, 13)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Отмена"
        '
        'btnText2
        '
        Me.btnText2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnText2.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnText2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnText2.Location = New System.Drawing.Point(119, 13)
        Me.btnText2.Name = "btnText2"
        Me.btnText2.Size = New System.Drawing.Size(96, 24)
        Me.btnText2.TabIndex = 2
        Me.btnText2.AutoSize = True
        Me.btnText2.Text = "customText2"
        '
        'lblCustomMessageText
        '
        Me.lblCustomMessageText.Anchor = ((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)
        Me.lblCustomMessageText.AutoSize = True
        Me.lblCustomMessageText.Location = New System.Drawing.Point(58, 37)
        Me.lblCustomMessageText.Name = "lblCustomMessageText"
        Me.lblCustomMessageText.Size = New System.Drawing.Size(107, 13)
        Me.lblCustomMessageText.TabIndex = 4
        Me.lblCustomMessageText.Text = "Выберите действие"
        Me.lblCustomMessageText.AutoSize = True
        Me.lblCustomMessageText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCustomMessageText.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        '
        'pictureCustom
        '
        Me.pictureCustom.Location = New System.Drawing.Point(12, 23)
        Me.pictureCustom.Name = "pictureCustom"
        Me.pictureCustom.Size = New System.Drawing.Size(40, 40)
        Me.pictureCustom.TabIndex = 5
        Me.pictureCustom.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblCustomMessageText)
        Me.Panel1.Controls.Add(Me.pictureCustom)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.AutoSize = True
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(333, 85)
        Me.Panel1.TabIndex = 6
        '
        'FormCustomDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(333, 133)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panelWithButtons)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(349, 171)
        Me.AutoSize = True
        Me.Name = "FormCustomDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FormCustomDialog"
        Me.panelWithButtons.ResumeLayout(False)
        CType(Me.pictureCustom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelWithButtons As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnText2 As System.Windows.Forms.Button
    Friend WithEvents btnText1 As System.Windows.Forms.Button
    Friend WithEvents lblCustomMessageText As System.Windows.Forms.Label
    Friend WithEvents pictureCustom As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
