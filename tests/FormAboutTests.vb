Imports ESPcalculator.Core.Utils

Public Class FormAboutTests
    <Fact>
    Public Sub AboutMenuOpensTheDialog()
        ' With the startup dialog switched off first, only the menu click can open the About
        ' dialog here.
        RegistryTools.RegistrySetValue("NotifyState", False)
        Using form = ShowMain()
            Assert.True(AboutOpenedBy(Sub() form.AboutToolStripMenuItem.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub ShowAtStartupBoxDecidesWhetherStartOpensTheDialog()
        RegistryTools.RegistrySetValue("NotifyState", True)
        Dim first As FormMain = Nothing
        ' The first start must bring the dialog up, and unticking its box there is stored at once,
        ' so the setting already reads False after that window is disposed.
        Assert.True(AboutOpenedBy(Sub() first = ShowMain(), Sub(about) about.CheckBoxShowAtStartup.Checked = False))
        first.Dispose()
        Assert.False(RegistryTools.RegistryGetValue("NotifyState", True))

        Dim second As FormMain = Nothing
        Assert.False(AboutOpenedBy(Sub() second = ShowMain()))
        second.Dispose()
    End Sub
End Class
