' Computes an 18-byte coding from a VIN and from vehicle choices made on the form, and shows it as
' a hex string. Choosing a unit type rebuilds a catalogue of Car entries, each carrying its own
' transmission, brake, engine and option sub-codes. Choosing a model loads those descriptions into
' the combo boxes. Every input change then runs CalculateCoding, which fills _bytesOfCoding from
' the selected Car, the VIN text and the check boxes, and VisualizeCoding renders the result. The
' byte list must already hold 18 entries, and _selectedCar must match the combo contents, before
' CalculateCoding runs.
Imports ESPcalculator.Core
Imports ESPcalculator.Core.DataTypes
Imports ESPcalculator.Core.Utils

Partial Public Class FormMain
    ''' <summary>
    ''' The unit display texts double as selection keys: ComboBoxUnitType shows them, and both
    ''' Select Case blocks compare the chosen text against them by exact string equality.
    ''' </summary>
    Private Const Bosch9Bn As String = "Bosch ESP 9.0i (BN)"
    Private Const Bosch9As As String = "Bosch ESP 9.0i (AS)"
    Private Const Bosch8 As String = "Bosch ESP 8.2i"
    Private ReadOnly _cars As List(Of Car) = New List(Of Car)()
    ''' <summary>
    ''' This starting value is replaced as soon as the load handler selects the first unit item,
    ''' which raises the unit handler.
    ''' </summary>
    Private _selectedUnit As String = Bosch8
    ''' <summary>
    ''' A default Car stands in until a model is picked; ComboBoxCarModel_SelectedIndexChanged
    ''' replaces it with an entry from _cars.
    ''' </summary>
    Private _selectedCar As Car = New Car()
    ''' <summary>
    ''' Every car's transmission list uses these shared texts, so reselecting by text after a model
    ''' change keeps "Manual" or "Automatic" chosen when the new car offers it.
    ''' </summary>
    Private Const TransmissionManual As String = "Manual"
    Private Const TransmissionAutomatic As String = "Automatic"
    ''' <summary>
    ''' Holds one byte per coding position, indices 0 to 17; FormMain_Load sizes it and
    ''' CalculateCoding overwrites entries in place.
    ''' </summary>
    Private ReadOnly _bytesOfCoding As List(Of Byte) = New List(Of Byte)()

    Private Shared Sub UpdateCursorPosition(ByRef txtbx As TextBox)
        ' Assigning Text from the TextChanged handler puts the caret back at the start, so it is
        ' moved to the end to let typing continue where it left off.
        txtbx.SelectionStart = txtbx.Text.Length
        txtbx.ScrollToCaret()
        txtbx.Refresh()
    End Sub

    ''' <summary>
    ''' Mirrors the bit order: bit 0 goes to bit 7, bit 1 to bit 6
    ''' and so on. For example &amp;H28 (bits 3 and 5) becomes &amp;H14, and &amp;H83 becomes
    ''' &amp;HC1.
    ''' </summary>
    Private Shared Function GetMirrored(ByRef vl As Byte) As Byte
        Dim rs As Byte = &H0
        If (vl And &H1) = &H1 Then rs = CByte(rs Or &H80)
        If (vl And &H2) = &H2 Then rs = CByte(rs Or &H40)
        If (vl And &H4) = &H4 Then rs = CByte(rs Or &H20)
        If (vl And &H8) = &H8 Then rs = CByte(rs Or &H10)
        If (vl And &H10) = &H10 Then rs = CByte(rs Or &H8)
        If (vl And &H20) = &H20 Then rs = CByte(rs Or &H4)
        If (vl And &H40) = &H40 Then rs = CByte(rs Or &H2)
        If (vl And &H80) = &H80 Then rs = CByte(rs Or &H1)
        Return rs
    End Function

    Private Sub TextBoxVin_TextChanged(sender As Object, e As EventArgs) Handles TextBoxVin.TextChanged
        ' Uppercasing in place means the VIN check and the VIN bytes always see capital letters.
        TextBoxVin.Text = TextBoxVin.Text.ToUpper()
        Call UpdateCursorPosition(TextBoxVin)
        ' Only a VIN that passes IsVinString unlocks the vehicle inputs; otherwise they are
        ' disabled and CalculateCoding leaves the bytes as they were.
        If (RegExTools.IsVinString(TextBoxVin.Text)) Then
            TextBoxVin.ForeColor = Color.Green
            Call ReloadFields(True)
        Else
            Call ReloadFields(False)
            TextBoxVin.ForeColor = Color.Red
        End If
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub VisualizeCoding()
        ' Each byte becomes two uppercase hex digits, so 18 bytes give a 36-character string; for
        ' example a byte of &HB appears as "0B".
        TextBoxCoding.Text = ""
        For Each codeByte As Byte In _bytesOfCoding
            TextBoxCoding.Text &= codeByte.ToString("X2")
        Next
    End Sub

    Private Sub ReloadFields(stt As Boolean)
        ' The options combo and its label are left out here because the model handler enables them
        ' only when the car has named options.
        LabelOfModel.Enabled = stt
        ComboBoxCarModel.Enabled = stt
        LabelOfBrakeType.Enabled = stt
        ComboBoxBrakeType.Enabled = stt
        LabelOfTransmission.Enabled = stt
        ComboBoxTransmissionType.Enabled = stt
        LabelOfEngine.Enabled = stt
        ComboBoxEngineType.Enabled = stt
        CheckBoxTpms.Enabled = stt
        CheckBoxXds.Enabled = stt
        CheckBoxHhc.Enabled = stt
        LabelOfLongCode.Enabled = stt
        TextBoxCoding.Enabled = stt
    End Sub

    ''' <summary>
    ''' Builds the model catalogue for the current unit type, then fills the model combo; selecting
    ''' its first item raises the model handler, which loads that car's sub-codes.
    ''' </summary>
    Private Sub ReloadCarModelList()
        _cars.Clear()

        Dim coding1Trans = New List(Of SubCode)()
        Dim coding1Brakes = New List(Of SubCode)()
        Dim coding1Engines = New List(Of SubCode)()
        Dim coding1Options = New List(Of SubCode)()
        Dim coding1Logout = New List(Of SubCode)()
        ' A five-byte array passed to every Car built below; each unit branch assigns its own
        ' bytes.
        Dim ssn = New Byte() {0, 0, 0, 0, 0}

        ' The unit constant that has no Case of its own, and any other text, falls into Case Else.
        Select Case _selectedUnit
            Case Bosch8
                coding1Brakes.Clear()
                coding1Brakes.Add(New SubCode(&H24, "Front 256 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H28, "Front 256 disk / Rear 232 disk"))
                coding1Brakes.Add(New SubCode(&H44, "Front 288 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H48, "Front 288 disk / Rear 232 disk"))

                ssn = New Byte() {&H6D, &HB2, &H25, &HE2, &HD1}

                coding1Engines.Clear()
                coding1Engines.Add(New SubCode(&H42, "CFHD LHD"))
                coding1Engines.Add(New SubCode(&H82, "CFHD RHD"))
                coding1Engines.Add(New SubCode(&H40, "BXW LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGGB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGPA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CHFA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CFNA LHD"))
                coding1Engines.Add(New SubCode(&H42, "CAYB LHD"))
                coding1Engines.Add(New SubCode(&H52, "CFWA LHD"))

                coding1Options.Clear()
                coding1Options.Add(New SubCode(&H10, ""))

                coding1Logout.Clear()
                coding1Logout.Add(New SubCode(&H0, ""))

                coding1Trans.Clear()
                coding1Trans.Add(New SubCode(&H83, TransmissionManual))

                _cars.Add(New Car("Seat Ibiza Hatchback", &H11, &H2, &HDB, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("Seat Ibiza Hatchback ST", &H13, &H2, &HDB, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))

                ' The transmission list is cleared and refilled before the next group of cars is
                ' built, so later cars get a different set of transmissions.
                coding1Trans.Clear()
                coding1Trans.Add(New SubCode(&H41, TransmissionAutomatic))
                coding1Trans.Add(New SubCode(&H21, TransmissionManual))

                _cars.Add(New Car("VW Polo Hatchback", &H21, &H2, &HC2, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("VW Polo Sedan", &H51, &H2, &HC2, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("Skoda Fabia", &H41, &H1, &HDB, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))

            Case Bosch9Bn
                coding1Brakes.Clear()
                coding1Brakes.Add(New SubCode(&H2C, "Front 256 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H28, "Front 256 disk / Rear 232 disk"))
                coding1Brakes.Add(New SubCode(&H4C, "Front 288 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H48, "Front 288 disk / Rear 232 disk"))

                ssn = New Byte() {&H23, &HC0, &H14, &H69, &H51}

                coding1Engines.Clear()
                coding1Engines.Add(New SubCode(&H42, "CFHD LHD"))
                coding1Engines.Add(New SubCode(&H82, "CFHD RHD"))
                coding1Engines.Add(New SubCode(&H40, "BXW LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGGB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGPA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CHFA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CFNA LHD"))
                coding1Engines.Add(New SubCode(&H42, "CAYB LHD"))
                coding1Engines.Add(New SubCode(&H52, "CFWA LHD"))

                coding1Options.Clear()
                coding1Options.Add(New SubCode(&H8, "ESP-button deactivates ASR only"))
                coding1Options.Add(New SubCode(&H14, "ESP-button deactivates ASR and ESC"))

                coding1Logout.Clear()
                coding1Logout.Add(New SubCode(&H0, ""))

                coding1Trans.Clear()
                coding1Trans.Add(New SubCode(&H42, TransmissionAutomatic))
                coding1Trans.Add(New SubCode(&H22, TransmissionManual))

                _cars.Add(New Car("VW Polo Hatchback", &H21, &HDD, &H85, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("VW Polo Sedan", &H51, &HDD, &H64, &H7, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("Skoda Fabia", &H41, &HDC, &H7D, &H8, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))

            ' Here the first two cars are built with a single engine, a single transmission and
            ' option and logout lists that are still empty; the lists are then refilled for the
            ' remaining three cars.
            Case Else
                coding1Brakes.Clear()
                coding1Brakes.Add(New SubCode(&H2C, "Front 256 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H28, "Front 256 disk / Rear 232 disk"))
                coding1Brakes.Add(New SubCode(&H44, "Front 288 disk / Rear 200 drum"))
                coding1Brakes.Add(New SubCode(&H48, "Front 288 disk / Rear 232 disk"))
                coding1Brakes.Add(New SubCode(&H68, "Front 312 disk / Rear 232 disk"))

                ssn = New Byte() {&H23, &HC0, &H14, &H69, &H51}

                coding1Engines.Clear()
                coding1Engines.Add(New SubCode(&H4E, "CFHD LHD"))

                coding1Trans.Clear()
                coding1Trans.Add(New SubCode(&H43, TransmissionManual))

                _cars.Add(New Car("Seat Ibiza Hatchback", &H11, &HDD, &H7D, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("Seat Ibiza Hatchback ST", &H13, &HDD, &H7D, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))


                coding1Engines.Clear()
                coding1Engines.Add(New SubCode(&H42, "CFHD LHD"))
                coding1Engines.Add(New SubCode(&H82, "CFHD RHD"))
                coding1Engines.Add(New SubCode(&H40, "BXW LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGGB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZB LHD"))
                coding1Engines.Add(New SubCode(&H40, "CGPA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CBZA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CHFA LHD"))
                coding1Engines.Add(New SubCode(&H40, "CFNA LHD"))
                coding1Engines.Add(New SubCode(&H42, "CAYB LHD"))
                coding1Engines.Add(New SubCode(&H52, "CFWA LHD"))

                coding1Options.Clear()
                coding1Options.Add(New SubCode(&H8, "ESP-button deactivates ASR only"))
                coding1Options.Add(New SubCode(&H14, "ESP-button deactivates ASR and ESC"))

                coding1Logout.Clear()
                coding1Logout.Add(New SubCode(&H0, ""))

                coding1Trans.Clear()
                coding1Trans.Add(New SubCode(&H41, TransmissionAutomatic))
                coding1Trans.Add(New SubCode(&H21, TransmissionManual))

                _cars.Add(New Car("VW Polo Hatchback", &H21, &HDD, &H85, &H0, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("VW Polo Sedan", &H51, &HDD, &H64, &H7, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
                _cars.Add(New Car("Skoda Fabia", &H41, &HDC, &H7D, &H8, coding1Trans, coding1Brakes, ssn, coding1Engines, coding1Options, coding1Logout))
        End Select

        ' After Items.Clear the selection index is -1, so setting it to 0 always raises
        ' SelectedIndexChanged and the first model is loaded even when a model at index 0 was
        ' shown before.
        If (_cars.Count > 0) Then
            ComboBoxCarModel.Items.Clear()
            For Each car In _cars
                ComboBoxCarModel.Items.Add(car.Model)
            Next
            ComboBoxCarModel.SelectedIndex = 0
            ComboBoxCarModel.Enabled = True
        Else
            ComboBoxCarModel.Enabled = False
        End If
    End Sub

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The loop adds a zero until the count passes 17, leaving exactly 18 entries (indices 0 to
        ' 17) before any handler that writes into the list can run.
        _bytesOfCoding.Clear()
        Do
            _bytesOfCoding.Add(&H0)
        Loop While (_bytesOfCoding.Count <= 17)

        ComboBoxUnitType.Items.Clear()
        ComboBoxUnitType.Items.Add(Bosch9As)
        ComboBoxUnitType.Items.Add(Bosch9Bn)
        ComboBoxUnitType.Items.Add(Bosch8)
        ' Index 0 is the unit added first, so that unit is the default; setting the index raises
        ' the unit handler, which already reloads the catalogue before the call below rebuilds it
        ' once more.
        ComboBoxUnitType.SelectedIndex = 0

        Call ReloadCarModelList()
    End Sub

    Private Sub ComboBoxBrakeType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxBrakeType.SelectedIndexChanged
        ' Each input handler recalculates before rendering, so the text box never shows bytes from
        ' an earlier selection.
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub ComboBoxTransmissionType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTransmissionType.SelectedIndexChanged
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub ComboBoxEngineType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEngineType.SelectedIndexChanged
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    ''' <summary>
    ''' This one handler serves all three option check boxes.
    ''' </summary>
    Private Sub CheckBoxTpms_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxTpms.CheckedChanged, CheckBoxXds.CheckedChanged, CheckBoxHhc.CheckedChanged
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub ComboBoxOptions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxOptions.SelectedIndexChanged
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        FormAbout.ShowDialog()
    End Sub

    Private Sub ComboBoxUnitType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxUnitType.SelectedIndexChanged
        ' Any text other than the two named cases selects the remaining unit, so all three combo
        ' items map to a constant.
        Select Case ComboBoxUnitType.SelectedItem.ToString()
            Case Bosch8
                _selectedUnit = Bosch8
            Case Bosch9Bn
                _selectedUnit = Bosch9Bn
            Case Else
                _selectedUnit = Bosch9As
        End Select
        ' The catalogue is rebuilt first so that the recalculation uses a car belonging to the new
        ' unit.
        Call ReloadCarModelList()
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Sub CalculateCoding()
        ' With an invalid VIN nothing is written, so the earlier bytes, or the zeros set at load,
        ' stay on screen.
        If (RegExTools.IsVinString(TextBoxVin.Text)) Then
            ' Positions 0 to 15 follow a fixed layout: 0 to 4 and 6 come from the car and the
            ' brake and transmission combos, the odd positions 5 to 13 come from the VIN through
            ' GetVin, and 15 comes from the engine combo.
            _bytesOfCoding(0) = _selectedCar.GetCode(0)
            _bytesOfCoding(1) = _selectedCar.GetCode(1)
            _bytesOfCoding(2) = _selectedCar.GetBrake(ComboBoxBrakeType)
            _bytesOfCoding(3) = _selectedCar.GetCode(3)
            _bytesOfCoding(4) = _selectedCar.GetTransmission(ComboBoxTransmissionType)
            _bytesOfCoding(5) = _selectedCar.GetVin(TextBoxVin, 5)
            _bytesOfCoding(6) = _selectedCar.GetCode(6)
            _bytesOfCoding(7) = _selectedCar.GetVin(TextBoxVin, 7)
            ' Positions 8, 10, 12 and 14 are the bit-mirrored copies of positions 0, 2, 4 and 6,
            ' so they must be computed after those; for example a byte 2 of &H48 (bits 3 and 6)
            ' gives a byte 10 of &H12.
            _bytesOfCoding(8) = GetMirrored(_bytesOfCoding(0))
            _bytesOfCoding(9) = _selectedCar.GetVin(TextBoxVin, 9)
            _bytesOfCoding(10) = GetMirrored(_bytesOfCoding(2))
            _bytesOfCoding(11) = _selectedCar.GetVin(TextBoxVin, 11)
            _bytesOfCoding(12) = GetMirrored(_bytesOfCoding(4))
            _bytesOfCoding(13) = _selectedCar.GetVin(TextBoxVin, 13)
            _bytesOfCoding(14) = GetMirrored(_bytesOfCoding(6))
            _bytesOfCoding(15) = _selectedCar.GetEngine(ComboBoxEngineType)

            Dim option1 As Byte = &H0
            Dim option2 As Byte = &H0

            ' The unit in the first Case packs all three flags into option1 as bits 0 to 2, while
            ' the other two units put the HHC flag in option1 bit 0 and the TPMS and XDS flags in
            ' option2 bits 0 and 2.
            Select Case _selectedUnit
                Case Bosch8
                    If CheckBoxHhc.Checked Then option1 += &H1
                    If CheckBoxTpms.Checked Then option1 += &H2
                    If CheckBoxXds.Checked Then option1 += &H4
                Case Bosch9As
                    If CheckBoxHhc.Checked Then option1 += &H1
                    If CheckBoxTpms.Checked Then option2 += &H1
                    If CheckBoxXds.Checked Then option2 += &H4
                Case Bosch9Bn
                    If CheckBoxHhc.Checked Then option1 += &H1
                    If CheckBoxTpms.Checked Then option2 += &H1
                    If CheckBoxXds.Checked Then option2 += &H4
            End Select

            ' The flags use separate bits, so adding them works like Or as long as the option code
            ' leaves those bits clear. For example an option code of &H10 with all three boxes
            ' ticked gives &H17. A sum above 255 raises an OverflowException.
            _bytesOfCoding(16) = _selectedCar.GetOptions1(ComboBoxOptions) + option1
            _bytesOfCoding(17) = _selectedCar.GetOptions2() + option2
        End If
    End Sub

    Private Sub ComboBoxCarModel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCarModel.SelectedIndexChanged
        ' The first car whose Model text equals the selected item wins; if none matches,
        ' _selectedCar keeps its previous value.
        For Each car In _cars
            If (car.Model = ComboBoxCarModel.SelectedItem.ToString()) Then
                _selectedCar = car
                Exit For
            End If
        Next

        ' Each of the four combos remembers its current text, reloads from the new car, and then
        ' reselects that text so a choice carries over between models.
        Dim previousSelection As String
        If ComboBoxTransmissionType.SelectedItem Is Nothing Then
            previousSelection = ""
        Else
            previousSelection = ComboBoxTransmissionType.SelectedItem.ToString()
        End If
        ComboBoxTransmissionType.Items.Clear()
        For Each subcode As SubCode In _selectedCar.Transmissions
            ComboBoxTransmissionType.Items.Add(subcode.Description)
        Next
        If (ComboBoxTransmissionType.Items.Count > 0) Then
            ' FindString matches a case-insensitive prefix and returns the first hit; an empty
            ' text matches index 0, and a text with no match returns -1, which leaves the combo
            ' with nothing selected.
            Dim nextSelectionIndex As Integer = ComboBoxTransmissionType.FindString(previousSelection)
            ' Setting SelectedIndex raises that combo's own handler, which recalculates with the
            ' car already switched above.
            ComboBoxTransmissionType.SelectedIndex = nextSelectionIndex
        End If

        If ComboBoxBrakeType.SelectedItem Is Nothing Then
            previousSelection = ""
        Else
            previousSelection = ComboBoxBrakeType.SelectedItem.ToString()
        End If
        ComboBoxBrakeType.Items.Clear()
        For Each subcode As SubCode In _selectedCar.Brakes
            ComboBoxBrakeType.Items.Add(subcode.Description)
        Next
        If (ComboBoxBrakeType.Items.Count > 0) Then
            Dim nextSelectionIndex As Integer = ComboBoxBrakeType.FindString(previousSelection)
            ComboBoxBrakeType.SelectedIndex = nextSelectionIndex
        End If

        If ComboBoxEngineType.SelectedItem Is Nothing Then
            previousSelection = ""
        Else
            previousSelection = ComboBoxEngineType.SelectedItem.ToString()
        End If
        ComboBoxEngineType.Items.Clear()
        For Each subcode As SubCode In _selectedCar.Engines
            ComboBoxEngineType.Items.Add(subcode.Description)
        Next
        If (ComboBoxEngineType.Items.Count > 0) Then
            Dim nextSelectionIndex As Integer = ComboBoxEngineType.FindString(previousSelection)
            ComboBoxEngineType.SelectedIndex = nextSelectionIndex
        End If

        If ComboBoxOptions.SelectedItem Is Nothing Then
            previousSelection = ""
        Else
            previousSelection = ComboBoxOptions.SelectedItem.ToString()
        End If
        ComboBoxOptions.Items.Clear()
        For Each subcode As SubCode In _selectedCar.Options1
            ' Sub-codes with an empty description are not listed, so a car whose only option code
            ' has no description leaves the options combo empty and disabled.
            If RegExTools.IsEmptyString(subcode.Description) Then
                Continue For
            End If
            ComboBoxOptions.Items.Add(subcode.Description)
        Next
        If (ComboBoxOptions.Items.Count > 0) Then
            Dim nextSelectionIndex As Integer = ComboBoxOptions.FindString(previousSelection)
            ComboBoxOptions.SelectedIndex = nextSelectionIndex
            ComboBoxOptions.Enabled = True
            LabelOfOptions.Enabled = True
        Else
            ComboBoxOptions.Enabled = False
            LabelOfOptions.Enabled = False
        End If

        ' This final recalculation runs after all four combos hold the new car's entries, so the
        ' displayed coding reflects the complete new state.
        Call CalculateCoding()
        Call VisualizeCoding()
    End Sub

    Private Shared Sub DonateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DonateToolStripMenuItem.Click
        ' Opens the support web page with the system's default handler.
        Process.Start("https://tools.example/support-author/")
    End Sub

    Private Sub FormMain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The about dialog opens on first display only when the stored NotifyState setting reads
        ' as true; True is passed as the second argument of the lookup.
        If RegistryTools.RegistryGetValue("NotifyState", True) Then
            FormAbout.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        ' Opens the project web page with the system's default handler.
        Process.Start("https://tools.example/espcalculator")
    End Sub
End Class
