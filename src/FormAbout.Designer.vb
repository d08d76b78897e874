<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelOfTitle = New System.Windows.Forms.Label()
        Me.CheckBoxShowAtStartup = New System.Windows.Forms.CheckBox()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelOfTitle
        '
        Me.LabelOfTitle.Location = New System.Drawing.Point(12, 12)
        Me.LabelOfTitle.Name = "LabelOfTitle"
        Me.LabelOfTitle.Size = New System.Drawing.Size(260, 13)
        Me.LabelOfTitle.TabIndex = 0
        '
        'CheckBoxShowAtStartup
        '
        Me.CheckBoxShowAtStartup.AutoSize = True
        Me.CheckBoxShowAtStartup.Location = New System.Drawing.Point(12, 40)
        Me.CheckBoxShowAtStartup.Name = "CheckBoxShowAtStartup"
        Me.CheckBoxShowAtStartup.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxShowAtStartup.TabIndex = 1
        Me.CheckBoxShowAtStartup.Text = "Show at startup"
        Me.CheckBoxShowAtStartup.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(197, 36)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 2
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'FormAbout
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 71)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.CheckBoxShowAtStartup)
        Me.Controls.Add(Me.LabelOfTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelOfTitle As Label
    Friend WithEvents CheckBoxShowAtStartup As CheckBox
    Friend WithEvents ButtonOk As Button
End Class
