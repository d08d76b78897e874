' Provides regex checks for VIN text and single digits, anchored only at the start.
Imports System.Text.RegularExpressions

Namespace Core.Utils
	Module RegExTools
		''' <summary>
		''' Eleven characters excluding I, O and Q, then six digits; longer strings also pass.
		''' </summary>
		Public Function IsVinString (ByRef inString As String) as Boolean
			Return(Regex.IsMatch (inString, "^[A-HJK-NPR-Za-hjk-npr-z0-9]{11}[0-9]{6}"))
		End Function
		
		Public Function IsDigitString (ByRef inString As String) as Boolean
			Return(Regex.IsMatch (inString, "^[0-9]{1}"))
		End Function
		
		Friend function IsEmptyString (ByVal inString As String) As Boolean
			if inString Is Nothing Then Return (False)
			if inString.Replace(" ", "").length > 0 then Return (False)
			Return(True)
		End Function
	End Module
End Namespace
