Imports ESPcalculator.Core.Utils

Partial Public Class FormAbout
    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelOfTitle.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString()
        CheckBoxShowAtStartup.Checked = RegistryTools.RegistryGetValue("NotifyState", True)
    End Sub

    ''' <summary>
    ''' Stores the choice at once, so closing the dialog in any way keeps it. FormMain_Shown reads
    ''' it back to decide whether this dialog opens at startup.
    ''' </summary>
    Private Sub CheckBoxShowAtStartup_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShowAtStartup.CheckedChanged
        RegistryTools.RegistrySetValue("NotifyState", CheckBoxShowAtStartup.Checked)
    End Sub
End Class
