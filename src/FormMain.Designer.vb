<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DonateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBoxVin = New System.Windows.Forms.TextBox()
        Me.ComboBoxUnitType = New System.Windows.Forms.ComboBox()
        Me.TextBoxCoding = New System.Windows.Forms.TextBox()
        Me.LabelOfUnitType = New System.Windows.Forms.Label()
        Me.LabelOfVin = New System.Windows.Forms.Label()
        Me.LabelOfModel = New System.Windows.Forms.Label()
        Me.ComboBoxCarModel = New System.Windows.Forms.ComboBox()
        Me.LabelOfBrakeType = New System.Windows.Forms.Label()
        Me.ComboBoxBrakeType = New System.Windows.Forms.ComboBox()
        Me.LabelOfTransmission = New System.Windows.Forms.Label()
        Me.ComboBoxTransmissionType = New System.Windows.Forms.ComboBox()
        Me.LabelOfEngine = New System.Windows.Forms.Label()
        Me.ComboBoxEngineType = New System.Windows.Forms.ComboBox()
        Me.CheckBoxTpms = New System.Windows.Forms.CheckBox()
        Me.CheckBoxXds = New System.Windows.Forms.CheckBox()
        Me.LabelOfOptions = New System.Windows.Forms.Label()
        Me.ComboBoxOptions = New System.Windows.Forms.ComboBox()
        Me.CheckBoxHhc = New System.Windows.Forms.CheckBox()
        Me.LabelOfLongCode = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DonateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(378, 28)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DonateToolStripMenuItem
        '
        Me.DonateToolStripMenuItem.Image = My.Resources.Resources.Coins_icon
        Me.DonateToolStripMenuItem.Name = "DonateToolStripMenuItem"
        Me.DonateToolStripMenuItem.Size = New System.Drawing.Size(77, 24)
        Me.DonateToolStripMenuItem.Text = "Donate"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.Apps_okteta_icon
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(72, 24)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'TextBoxVin
        '
        Me.TextBoxVin.Location = New System.Drawing.Point(118, 55)
        Me.TextBoxVin.MaxLength = 17
        Me.TextBoxVin.Name = "TextBoxVin"
        Me.TextBoxVin.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxVin.TabIndex = 2
        Me.TextBoxVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBoxUnitType
        '
        Me.ComboBoxUnitType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxUnitType.FormattingEnabled = True
        Me.ComboBoxUnitType.Location = New System.Drawing.Point(118, 28)
        Me.ComboBoxUnitType.Name = "ComboBoxUnitType"
        Me.ComboBoxUnitType.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxUnitType.Sorted = True
        Me.ComboBoxUnitType.TabIndex = 3
        '
        'TextBoxCoding
        '
        Me.TextBoxCoding.Enabled = False
        Me.TextBoxCoding.Location = New System.Drawing.Point(118, 271)
        Me.TextBoxCoding.Name = "TextBoxCoding"
        Me.TextBoxCoding.Size = New System.Drawing.Size(239, 20)
        Me.TextBoxCoding.TabIndex = 2
        '
        'LabelOfUnitType
        '
        Me.LabelOfUnitType.Location = New System.Drawing.Point(12, 31)
        Me.LabelOfUnitType.Name = "LabelOfUnitType"
        Me.LabelOfUnitType.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfUnitType.TabIndex = 0
        Me.LabelOfUnitType.Text = "ABS/ESP Type"
        Me.LabelOfUnitType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelOfVin
        '
        Me.LabelOfVin.Location = New System.Drawing.Point(12, 58)
        Me.LabelOfVin.Name = "LabelOfVin"
        Me.LabelOfVin.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfVin.TabIndex = 0
        Me.LabelOfVin.Text = "VIN"
        Me.LabelOfVin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelOfModel
        '
        Me.LabelOfModel.Enabled = False
        Me.LabelOfModel.Location = New System.Drawing.Point(12, 84)
        Me.LabelOfModel.Name = "LabelOfModel"
        Me.LabelOfModel.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfModel.TabIndex = 0
        Me.LabelOfModel.Text = "Car model"
        Me.LabelOfModel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxCarModel
        '
        Me.ComboBoxCarModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCarModel.Enabled = False
        Me.ComboBoxCarModel.FormattingEnabled = True
        Me.ComboBoxCarModel.Items.AddRange(New Object() {"Fabia", "Polo Hatchback", "Polo Sedan"})
        Me.ComboBoxCarModel.Location = New System.Drawing.Point(118, 81)
        Me.ComboBoxCarModel.Name = "ComboBoxCarModel"
        Me.ComboBoxCarModel.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxCarModel.Sorted = True
        Me.ComboBoxCarModel.TabIndex = 3
        '
        'LabelOfBrakeType
        '
        Me.LabelOfBrakeType.Enabled = False
        Me.LabelOfBrakeType.Location = New System.Drawing.Point(12, 111)
        Me.LabelOfBrakeType.Name = "LabelOfBrakeType"
        Me.LabelOfBrakeType.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfBrakeType.TabIndex = 0
        Me.LabelOfBrakeType.Text = "Brake Type"
        Me.LabelOfBrakeType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxBrakeType
        '
        Me.ComboBoxBrakeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBrakeType.Enabled = False
        Me.ComboBoxBrakeType.FormattingEnabled = True
        Me.ComboBoxBrakeType.Location = New System.Drawing.Point(118, 108)
        Me.ComboBoxBrakeType.Name = "ComboBoxBrakeType"
        Me.ComboBoxBrakeType.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxBrakeType.Sorted = True
        Me.ComboBoxBrakeType.TabIndex = 3
        '
        'LabelOfTransmission
        '
        Me.LabelOfTransmission.Enabled = False
        Me.LabelOfTransmission.Location = New System.Drawing.Point(12, 138)
        Me.LabelOfTransmission.Name = "LabelOfTransmission"
        Me.LabelOfTransmission.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfTransmission.TabIndex = 0
        Me.LabelOfTransmission.Text = "Transmission Type"
        Me.LabelOfTransmission.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxTransmissionType
        '
        Me.ComboBoxTransmissionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransmissionType.Enabled = False
        Me.ComboBoxTransmissionType.FormattingEnabled = True
        Me.ComboBoxTransmissionType.Location = New System.Drawing.Point(118, 135)
        Me.ComboBoxTransmissionType.Name = "ComboBoxTransmissionType"
        Me.ComboBoxTransmissionType.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxTransmissionType.Sorted = True
        Me.ComboBoxTransmissionType.TabIndex = 3
        '
        'LabelOfEngine
        '
        Me.LabelOfEngine.Enabled = False
        Me.LabelOfEngine.Location = New System.Drawing.Point(12, 165)
        Me.LabelOfEngine.Name = "LabelOfEngine"
        Me.LabelOfEngine.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfEngine.TabIndex = 0
        Me.LabelOfEngine.Text = "Engine Type"
        Me.LabelOfEngine.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxEngineType
        '
        Me.ComboBoxEngineType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEngineType.Enabled = False
        Me.ComboBoxEngineType.FormattingEnabled = True
        Me.ComboBoxEngineType.Location = New System.Drawing.Point(118, 162)
        Me.ComboBoxEngineType.Name = "ComboBoxEngineType"
        Me.ComboBoxEngineType.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxEngineType.Sorted = True
        Me.ComboBoxEngineType.TabIndex = 3
        '
        'CheckBoxTpms
        '
        Me.CheckBoxTpms.AutoSize = True
        Me.CheckBoxTpms.Enabled = False
        Me.CheckBoxTpms.Location = New System.Drawing.Point(118, 216)
        Me.CheckBoxTpms.Name = "CheckBoxTpms"
        Me.CheckBoxTpms.Size = New System.Drawing.Size(177, 17)
        Me.CheckBoxTpms.TabIndex = 4
        Me.CheckBoxTpms.Text = "Tire Pressure Monitoring System"
        Me.CheckBoxTpms.UseVisualStyleBackColor = True
        '
        'CheckBoxXds
        '
        Me.CheckBoxXds.AutoSize = True
        Me.CheckBoxXds.Enabled = False
        Me.CheckBoxXds.Location = New System.Drawing.Point(118, 239)
        Me.CheckBoxXds.Name = "CheckBoxXds"
        Me.CheckBoxXds.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxXds.TabIndex = 4
        Me.CheckBoxXds.Text = "XDS"
        Me.CheckBoxXds.UseVisualStyleBackColor = True
        '
        'LabelOfOptions
        '
        Me.LabelOfOptions.Enabled = False
        Me.LabelOfOptions.Location = New System.Drawing.Point(12, 192)
        Me.LabelOfOptions.Name = "LabelOfOptions"
        Me.LabelOfOptions.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfOptions.TabIndex = 0
        Me.LabelOfOptions.Text = "Options"
        Me.LabelOfOptions.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxOptions
        '
        Me.ComboBoxOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOptions.Enabled = False
        Me.ComboBoxOptions.FormattingEnabled = True
        Me.ComboBoxOptions.Location = New System.Drawing.Point(118, 189)
        Me.ComboBoxOptions.Name = "ComboBoxOptions"
        Me.ComboBoxOptions.Size = New System.Drawing.Size(239, 21)
        Me.ComboBoxOptions.Sorted = True
        Me.ComboBoxOptions.TabIndex = 3
        '
        'CheckBoxHhc
        '
        Me.CheckBoxHhc.AutoSize = True
        Me.CheckBoxHhc.Enabled = False
        Me.CheckBoxHhc.Location = New System.Drawing.Point(172, 239)
        Me.CheckBoxHhc.Name = "CheckBoxHhc"
        Me.CheckBoxHhc.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxHhc.TabIndex = 4
        Me.CheckBoxHhc.Text = "HHC"
        Me.CheckBoxHhc.UseVisualStyleBackColor = True
        '
        'LabelOfLongCode
        '
        Me.LabelOfLongCode.Enabled = False
        Me.LabelOfLongCode.Location = New System.Drawing.Point(12, 274)
        Me.LabelOfLongCode.Name = "LabelOfLongCode"
        Me.LabelOfLongCode.Size = New System.Drawing.Size(100, 13)
        Me.LabelOfLongCode.TabIndex = 0
        Me.LabelOfLongCode.Text = "Long CODE"
        Me.LabelOfLongCode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 306)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(378, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.IsLink = True
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(129, 17)
        Me.ToolStripStatusLabel1.Text = "https://tools.example"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 328)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CheckBoxHhc)
        Me.Controls.Add(Me.CheckBoxXds)
        Me.Controls.Add(Me.CheckBoxTpms)
        Me.Controls.Add(Me.ComboBoxOptions)
        Me.Controls.Add(Me.ComboBoxEngineType)
        Me.Controls.Add(Me.ComboBoxTransmissionType)
        Me.Controls.Add(Me.ComboBoxBrakeType)
        Me.Controls.Add(Me.ComboBoxCarModel)
        Me.Controls.Add(Me.LabelOfLongCode)
        Me.Controls.Add(Me.LabelOfOptions)
        Me.Controls.Add(Me.LabelOfEngine)
        Me.Controls.Add(Me.ComboBoxUnitType)
        Me.Controls.Add(Me.LabelOfTransmission)
        Me.Controls.Add(Me.TextBoxCoding)
        Me.Controls.Add(Me.LabelOfBrakeType)
        Me.Controls.Add(Me.TextBoxVin)
        Me.Controls.Add(Me.LabelOfModel)
        Me.Controls.Add(Me.LabelOfVin)
        Me.Controls.Add(Me.LabelOfUnitType)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ESP Calculator (Bosch 8.x/9.x)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TextBoxVin As TextBox
    Friend WithEvents ComboBoxUnitType As ComboBox
    Friend WithEvents TextBoxCoding As TextBox
    Friend WithEvents LabelOfUnitType As Label
    Friend WithEvents LabelOfVin As Label
    Friend WithEvents LabelOfModel As Label
    Friend WithEvents ComboBoxCarModel As ComboBox
    Friend WithEvents LabelOfBrakeType As Label
    Friend WithEvents ComboBoxBrakeType As ComboBox
    Friend WithEvents LabelOfTransmission As Label
    Friend WithEvents ComboBoxTransmissionType As ComboBox
    Friend WithEvents LabelOfEngine As Label
    Friend WithEvents ComboBoxEngineType As ComboBox
    Friend WithEvents CheckBoxTpms As CheckBox
    Friend WithEvents CheckBoxXds As CheckBox
    Friend WithEvents LabelOfOptions As Label
    Friend WithEvents ComboBoxOptions As ComboBox
    Friend WithEvents CheckBoxHhc As CheckBox
    Friend WithEvents LabelOfLongCode As Label
    Friend WithEvents DonateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
End Class
