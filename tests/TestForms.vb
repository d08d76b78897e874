<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's forms the way it joins them itself, for tests that set the controls as a
''' user would.
''' </summary>
Friend Module TestForms
    ''' <summary>
    ''' Shows a new main window and lets its Load and Shown handlers run.
    ''' </summary>
    Friend Function ShowMain() As FormMain
        Dim form As New FormMain()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs open and tells whether an About dialog came up meanwhile. Such a dialog is handed to
    ''' onDialog and then closed with its OK button.
    ''' </summary>
    Friend Function AboutOpenedBy(open As Action, Optional onDialog As Action(Of FormAbout) = Nothing) As Boolean
        Dim opened As Boolean = False
        Using watch As New Timer With {.Interval = 100}
            AddHandler watch.Tick, Sub()
                                       Dim about = Application.OpenForms.OfType(Of FormAbout)().FirstOrDefault(Function(f) f.Visible)
                                       If about Is Nothing Then Return
                                       opened = True
                                       onDialog?.Invoke(about)
                                       about.ButtonOk.PerformClick()
                                   End Sub
            watch.Start()
            open()
        End Using
        Return opened
    End Function
End Module
