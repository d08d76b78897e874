Imports System.Reflection
Imports ESPcalculator.Core.DataTypes
Imports ESPcalculator.Core.Utils

Public Class RuleTests
    <Fact>
    Public Sub MirroredBytesReverseTheBitOrder()
        ' GetMirrored is private and shared, so it is reached by reflection; each single-bit byte
        ' must return with the bit at the mirrored place, e.g. 0x04 (bit 2) becomes 0x20 (bit 5).
        Dim getMirrored = GetType(FormMain).GetMethod("GetMirrored", BindingFlags.NonPublic Or BindingFlags.Static)
        For bit = 0 To 7
            Assert.Equal(CByte(1 << (7 - bit)), getMirrored.Invoke(Nothing, {CByte(1 << bit)}))
        Next
    End Sub

    <Fact>
    Public Sub VinNeedsElevenLettersWithoutIOQThenSixDigits()
        Assert.True(RegExTools.IsVinString("WVWZZZ6RZBU123456"))
        ' Each refused string breaks one rule: an I, O or Q among the first eleven, a letter among
        ' the last six, or only 16 characters.
        For Each refused In {"IVWZZZ6RZBU123456", "WVWZZZ6RZBO123456", "WVWZZQ6RZBU123456", "WVWZZZ6RZBU12345A", "WVWZZZ6RZBU12345"}
            Assert.False(RegExTools.IsVinString(refused), refused)
        Next
    End Sub

    <Fact>
    Public Sub DisabledOptionsBoxGivesTheOnlyOption()
        ' With the box disabled, a car with a single option gets that option's code, here 0x10,
        ' while a car with two options gets 0.
        Dim box As New ComboBox With {.Enabled = False}
        Dim one As New Car("One", 0, 0, 0, 0, New List(Of SubCode), New List(Of SubCode), {}, New List(Of SubCode), New List(Of SubCode) From {New SubCode(&H10, "")}, New List(Of SubCode))
        Dim two As New Car("Two", 0, 0, 0, 0, New List(Of SubCode), New List(Of SubCode), {}, New List(Of SubCode), New List(Of SubCode) From {New SubCode(&H8, "A"), New SubCode(&H14, "B")}, New List(Of SubCode))
        Assert.Equal(&H10, one.GetOptions1(box))
        Assert.Equal(0, two.GetOptions1(box))
    End Sub

    <Fact>
    Public Sub MissingRegistryValueGivesTheDefault()
        ' An absent value returns the caller's default, for strings, integers and booleans alike.
        Assert.Equal("none", RegistryTools.RegistryGetValue("NoSuchValue", "none"))
        Assert.Equal(7, RegistryTools.RegistryGetValue("NoSuchValue", 7))
        Assert.True(RegistryTools.RegistryGetValue("NoSuchValue", True))
    End Sub
End Class
