Imports System.Drawing
Imports ESPcalculator.Core.Utils

Public Class FormMainTests
    ''' <summary>
    ''' This VIN passes RegExTools.IsVinString: eleven characters without I, O or Q, then six
    ''' digits, as RuleTests checks.
    ''' </summary>
    Private Const Vin As String = "WVWZZZ6RZBU123456"

    Public Sub New()
        ' xUnit builds a new instance for every test, so this runs before each one and keeps the
        ' startup About dialog from opening inside ShowMain.
        RegistryTools.RegistrySetValue("NotifyState", False)
    End Sub

    <Fact>
    Public Sub StartListsUnitsAndKeepsFieldsOffUntilVin()
        Using form = ShowMain()
            ' The first unit is preselected, and the car list below is the one loaded for that
            ' unit.
            Assert.Equal({"Bosch ESP 8.2i", "Bosch ESP 9.0i (AS)", "Bosch ESP 9.0i (BN)"}, form.ComboBoxUnitType.Items.Cast(Of String)())
            Assert.Equal("Bosch ESP 8.2i", form.ComboBoxUnitType.SelectedItem)
            Assert.Equal({"Seat Ibiza Hatchback", "Seat Ibiza Hatchback ST", "Skoda Fabia", "VW Polo Hatchback", "VW Polo Sedan"}, form.ComboBoxCarModel.Items.Cast(Of String)())
            ' Until a valid VIN is typed, every coding input and the coding text stay disabled.
            For Each field As Control In {form.LabelOfModel, form.ComboBoxBrakeType, form.ComboBoxTransmissionType, form.ComboBoxEngineType, form.ComboBoxOptions, form.CheckBoxTpms, form.CheckBoxXds, form.CheckBoxHhc, form.TextBoxCoding}
                Assert.False(field.Enabled, field.Name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub VinTurnsUpperAndGreenOrRedAndSwitchesFields()
        Using form = ShowMain()
            ' Lower-case input checks that the box upper-cases what is typed; green marks a VIN
            ' that passes validation.
            form.TextBoxVin.Text = Vin.ToLower()
            Assert.Equal(Vin, form.TextBoxVin.Text)
            Assert.Equal(Color.Green, form.TextBoxVin.ForeColor)
            Assert.True(form.ComboBoxEngineType.Enabled)
            Dim coding = form.TextBoxCoding.Text

            ' Dropping the last character leaves 16 characters, which fails validation: the box
            ' turns red and the fields switch off, but the coding text keeps the last computed
            ' value.
            form.TextBoxVin.Text = Vin.Substring(0, 16)
            Assert.Equal(Color.Red, form.TextBoxVin.ForeColor)
            Assert.False(form.ComboBoxEngineType.Enabled)
            Assert.Equal(coding, form.TextBoxCoding.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CodingFollowsVinAndOptions()
        Using form = ShowMain()
            form.TextBoxVin.Text = Vin.ToLower()
            ' Only the VIN is set, so this coding comes from the preselected unit, car and default
            ' choices.
            Assert.Equal("110224DB836F00B5882924E7C1D700401000", form.TextBoxCoding.Text)
            form.CheckBoxHhc.Checked = True
            ' Ticking both boxes changes only the 17th byte, from 0x10 to 0x13; the last byte
            ' stays 00.
            form.CheckBoxTpms.Checked = True
            Assert.Equal("110224DB836F00B5882924E7C1D700401300", form.TextBoxCoding.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnitReloadsCarsAndMovesTpmsToLastByte()
        Using form = ShowMain()
            form.TextBoxVin.Text = Vin
            form.CheckBoxHhc.Checked = True
            form.CheckBoxTpms.Checked = True
            ' Changing the unit reloads the car list with this unit's models and enables the
            ' options box.
            form.ComboBoxUnitType.SelectedItem = "Bosch ESP 9.0i (BN)"
            Assert.Equal({"Skoda Fabia", "VW Polo Hatchback", "VW Polo Sedan"}, form.ComboBoxCarModel.Items.Cast(Of String)())
            Assert.True(form.ComboBoxOptions.Enabled)
            form.ComboBoxCarModel.SelectedItem = "Skoda Fabia"
            ' The last byte is 01 here, where the 8.2i codings above end in 00; the test name ties
            ' this to TPMS.
            Assert.Equal("41DC2C7D222508C38218346E445710401501", form.TextBoxCoding.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ModelRefillsBoxesAndKeepsChoices()
        Using form = ShowMain()
            form.TextBoxVin.Text = Vin
            form.ComboBoxBrakeType.SelectedItem = "Front 288 disk / Rear 232 disk"
            form.ComboBoxEngineType.SelectedItem = "CFHD RHD"
            ' The model changes after the brake and engine were picked, so this checks that
            ' refilling the boxes keeps those choices.
            form.ComboBoxCarModel.SelectedItem = "VW Polo Hatchback"
            Assert.Equal({"Automatic", "Manual"}, form.ComboBoxTransmissionType.Items.Cast(Of String)())
            Assert.Equal("Manual", form.ComboBoxTransmissionType.SelectedItem)
            Assert.Equal("Front 288 disk / Rear 232 disk", form.ComboBoxBrakeType.SelectedItem)
            Assert.Equal("CFHD RHD", form.ComboBoxEngineType.SelectedItem)
            Assert.Equal("210248C2216F00B5842912E784D700821000", form.TextBoxCoding.Text)
        End Using
    End Sub
End Class
