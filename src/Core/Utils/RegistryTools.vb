' Keeps program settings as named values under the program's key in HKEY_CURRENT_USER\Software.
' Each setter first runs Registry_ValueInit so that the company and program subkeys exist, then
' opens the program key for writing. Each getter checks that the value exists, returns the
' caller's default when it does not, and otherwise converts the stored data. Booleans are written
' as the strings "-1" or "0" and read back through CBool.
Imports Microsoft.Win32

Namespace Core.Utils
	Module RegistryTools
		Private Const PathBase As String = "Software"
		Private Const PathCompany As String = "GarreNor"
		Private Const PathProg As String = "ESPcalculator"
		
		''' <summary>
		''' Returns at once if the program key already opens. Otherwise it creates whichever of the
		''' company and program keys are missing. VB's Using tolerates a Nothing key.
		''' </summary>
		Private Sub Registry_ValueInit()
			Using keyProg = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany & "\" & PathProg, True)
				IF not keyProg Is NOTHING Then Return 
			End Using
			Using keyCompany = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany, True)
				If keyCompany Is NOTHING then 
					Using keyBase = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase, True)
						keyBase.CreateSubKey (PathCompany).Close
					End Using
					Using keyNew = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany, True)
						keyNew.CreateSubKey (PathProg).Close
					End Using
					Return   
				end if
				keyCompany.CreateSubKey (PathProg, RegistryKeyPermissionCheck.ReadWriteSubTree).Close
			End Using
		End Sub
		
		Public Sub RegistrySetValue (ByVal valName As String, ByVal valData As Integer)		
			Registry_ValueInit
			Using key = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany & "\" & PathProg, True)
				key.SetValue (valName, valData, RegistryValueKind.DWord)
			End Using
		End Sub
		
		Public Sub RegistrySetValue (ByVal valName As String, ByVal valData As String)		
			Registry_ValueInit
			Using key = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany & "\" & PathProg, True)
				key.SetValue (valName, valData, RegistryValueKind.String)
			End Using
		End Sub
		
		Public Sub RegistrySetValue (ByVal valName As String, ByVal valData As Boolean)		
			Registry_ValueInit
			Using key = My.Computer.Registry.CurrentUser.OpenSubKey (PathBase & "\" & PathCompany & "\" & PathProg, True)
				' CInt(True) is -1, so true is stored as "-1", and CBool("-1") reads it back as
				' True.
				key.SetValue (valName, CStr(CInt(valData)), RegistryValueKind.String)
			End Using
		End Sub
		
		Public Function RegistryGetValue (ByVal valName As String, Optional ByVal def as String = "") As String
			Return(if(Not RegistryIsValueExist (valName), def, CStr(My.Computer.Registry.GetValue ("HKEY_CURRENT_USER\Software\GarreNor\ESPcalculator", valName, def))))
		End Function
		
		Public Function RegistryGetValue (ByVal valName As String, Optional ByVal def as Boolean = False) As boolean
			Return(If( Not RegistryIsValueExist (valName), def, CBool(My.Computer.Registry.GetValue ("HKEY_CURRENT_USER\Software\GarreNor\ESPcalculator", valName, def))))
		End Function
		
		Public Function RegistryGetValue (ByVal valName As String, Optional ByVal def as Integer = 0) As Integer
			Return(If( Not RegistryIsValueExist (valName), def, CInt(My.Computer.Registry.GetValue ("HKEY_CURRENT_USER\Software\GarreNor\ESPcalculator", valName, def))))
		End Function
		
		Private Function RegistryIsValueExist (ByVal valName As String) As Boolean
			' GetValue returns Nothing both for a missing key and for a missing value, because the
			' default passed here is Nothing.
			Return (Not My.Computer.Registry.GetValue ("HKEY_CURRENT_USER\Software\GarreNor\ESPcalculator", valName, nothing) Is Nothing)
		End Function
		
	End Module
End Namespace
