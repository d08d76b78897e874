' Describes one car model as data for building a 17-byte coding. Each Car holds a default coding
' with only bytes 0, 1, 3 and 6 set, plus lists of SubCode choices that pair a code byte with
' display text. The Get* methods match a combo box's selected text against those lists and return
' the matching code, falling back to 0. GetVin fills the odd coding bytes 5 to 13 from VIN digits
' 12 to 16, each offset by a mask byte.
Imports ESPcalculator.Core.Utils

Namespace Core.DataTypes
	Public Class SubCode

		Protected Friend Description As String = ""
		Protected Friend Code As Byte = 0
		
		Protected Friend Sub New (ByVal cd As Byte, ByVal dscrptn As String)
			Me.Code = cd
			Me.Description = dscrptn
		End Sub
		
	End Class
	
	Public Class Car

		
		protected Friend Model as String = ""
		''' <summary>
		''' GetVin reads entries 0 to 4, so any mask passed in must hold at least five bytes.
		''' </summary>
		Dim _vinMask() As Byte = {}
		''' <summary>
		''' Capacity only reserves space: the list stays empty until the full constructor pads it.
		''' </summary>
		Private ReadOnly _defaultCoding As new list(of byte)() With {.capacity = 17}
		
		Protected Friend ReadOnly Transmissions As New list(Of SubCode)
		Protected Friend ReadOnly Brakes As New List(Of SubCode)
		Protected Friend ReadOnly Engines As New List(Of SubCode)
		Protected Friend ReadOnly Options1 As New List(Of SubCode)
		Protected Friend ReadOnly Options2 As New List(Of SubCode)
		
		Protected Friend Sub New ()
		End Sub
		
		Protected Friend Sub New (ByVal nm as String, ByVal bt0 As Byte, ByVal bt1 As Byte, ByVal bt3 As Byte, ByVal bt6 As Byte, ByVal trnsmssn As List(Of SubCode), ByVal brks As List(Of SubCode),
		                          ByVal vnmsk() As Byte, ByVal ngn As List(Of SubCode), ByVal pt1 As List(Of SubCode), ByVal pt2 As List(Of SubCode))
			Me.Model = nm
			' The list starts empty and the loop runs at least once, so it ends with exactly 17
			' zeros and indices 0 to 16 are valid before the four assignments.
			Do
				Me._defaultCoding.Add(0)
			Loop While Me._defaultCoding.Count < 17
			Me._defaultCoding(0) = bt0
			Me._defaultCoding(1) = bt1
			Me._defaultCoding(3) = bt3
			Me._defaultCoding(6) = bt6
			
			' AddRange copies the list's elements, so later changes to the caller's list do not
			' reach this car, though the SubCode objects are shared.
			Me.Transmissions.Clear()
			Me.Transmissions.AddRange(trnsmssn)
			
			Me.Brakes.Clear()
			Me.Brakes.AddRange(brks)
			
			' The array is stored by reference, not copied.
			Me._vinMask = vnmsk
			
			Me.Engines.Clear()
			Me.Engines.AddRange(ngn)
			
			Me.Options1.Clear()
			Me.Options1.AddRange(pt1)

			Me.Options2.Clear()
			Me.Options2.AddRange(pt2)
			
		End Sub

		''' <summary>
		''' Indices other than 0, 1, 3 and 6 return 0, and an index outside 0 to 16 throws
		''' ArgumentOutOfRangeException.
		''' </summary>
		Protected Friend Function GetCode (ByVal dx As Integer) As Byte
			Return (Me._defaultCoding(dx))
		End Function

		Protected Friend Function GetTransmission (ByRef cmbbx as ComboBox) As Byte
			' A disabled or empty box yields 0, the same result as having no match.
			If Not (cmbbx.Enabled And cmbbx.Items.Count > 0) Then Return (0)
	
			dim bt As Byte = 0
			 
			if Not cmbbx.SelectedItem Is Nothing Then
				' The loop does not stop at a match, so when two entries share a description the
				' last one's code wins.
				For Each eachTransmission As SubCode in me.Transmissions
					If eachTransmission.Description = cmbbx.SelectedItem.ToString Then
						bt = eachTransmission.Code
					End If
				Next
			End If
			Return (bt)
		End Function
		
		Protected Friend Function GetBrake (ByRef cmbbx as ComboBox) As Byte
			If Not (cmbbx.Enabled And cmbbx.Items.Count > 0) Then Return (0)
	
			dim bt As Byte = 0
			 
			if Not cmbbx.SelectedItem Is Nothing Then
				For Each eachBrake As SubCode in me.Brakes 
					If eachBrake.Description = cmbbx.SelectedItem.ToString Then
						bt = eachBrake.Code
					End If
				Next
			End If
			Return (bt)
		End Function
		
		Protected Friend Function GetEngine (ByRef cmbbx as ComboBox) As Byte
			If Not (cmbbx.Enabled And cmbbx.Items.Count > 0) Then Return (0)
	
			dim bt As Byte = 0
			 
			if Not cmbbx.SelectedItem Is Nothing Then
				For Each eachEngine As SubCode in Me.Engines 
					If eachEngine.Description = cmbbx.SelectedItem.ToString Then
						bt = eachEngine.Code
					End If
				Next
			End If
			Return (bt)
		End Function
		
		Protected Friend Function GetOptions1 (ByRef cmbbx as ComboBox) As Byte
			' When the box cannot be used but the model has exactly one option, that option's code
			' is still returned; for a single entry with code 4, the result is 4.
			If Not (cmbbx.Enabled And cmbbx.Items.Count > 0) Then 
				If  me.Options1.Count = 1 Then return (Options1.Item(0).Code)
				return (0)
			End If
	
			dim bt As Byte = 0
			 
			if Not cmbbx.SelectedItem Is Nothing Then
				For Each eachOption1 As SubCode in Me.Options1 
					If eachOption1.Description = cmbbx.SelectedItem.ToString Then
						bt = eachOption1.Code
					End If
				Next
			End If
			Return (bt)
		End Function
		
		''' <summary>
		''' Takes no UI input and gives a code only when there is exactly one entry; zero or several
		''' entries give 0.
		''' </summary>
		Protected Friend Function GetOptions2 () As Byte
			If (me.Options2.Count = 1) Then return (Options2.Item(0).Code)
			return (0)
		End Function
		
		''' <summary>
		''' A digit character gives 0 to 9, and anything else gives 0.
		''' </summary>
		private Shared Function GetVinDigit(byref vin as string, byref numOf as integer) as byte
			return(if(RegExTools.IsDigitString(vin.Substring(numOf, 1)), CByte(vin.Substring(numOf, 1)), CByte(0)))
		End Function
				
		''' <summary>
		''' Coding indices 5, 7, 9, 11 and 13 map to zero-based VIN characters 12 to 16. For
		''' example, a '7' at position 12 with a mask of 16 gives 23 for index 5. A sum above 255
		''' raises OverflowException.
		''' </summary>
		Protected Friend Function GetVin (ByRef txtbx as TextBox, ByVal idx as integer) As Byte
			' An invalid VIN gives 0 for every index, which also keeps the Substring calls within
			' the string's length.
			If Not (RegExTools.IsVinString(txtbx.Text)) then return (0)
			
			Select Case idx
				Case 5 
					return (GetVinDigit(txtbx.Text, 12) + _vinMask(0))
				Case 7
					return (GetVinDigit(txtbx.Text, 13) + _vinMask(1))
				Case 9
					return (GetVinDigit(txtbx.Text, 14) + _vinMask(2))
				Case 11
					return (GetVinDigit(txtbx.Text, 15) + _vinMask(3))
				Case 13
					return (GetVinDigit(txtbx.Text, 16) + _vinMask(4))
				Case Else
					return (0)
			End Select
		End Function
	End Class
End Namespace
