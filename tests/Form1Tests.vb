<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test drives a real Form1 on the test thread, and modal dialogs or message loops are ended
''' by the timer from CloseWindows.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ' Closes what a test left open, so that no window of one test is seen by the next.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Counts down because Close removes the form from OpenForms, which would shift the indices
        ' of forms not yet visited.
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Application.OpenForms(i).Close()
        Next
    End Sub

    ' Closes, from the running message loop, each window other than keep that opens while it
    ' runs (the file dialog, a message box or the main window), after look has seen it.
    Private Shared Function CloseWindows(ByVal keep As Form, ByVal look As Action(Of Form)) As Timer
        ' This is a Windows Forms timer, so it ticks on this thread only while a message loop is
        ' pumping, such as a modal dialog, a message box or Application.Run. Callers dispose it in
        ' a Using block to stop it.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                                        Dim f As Form = Application.OpenForms(i)
                                        If f IsNot keep Then look(f) : f.Close()
                                    Next
                                End Sub
        closer.Start()
        Return closer
    End Function

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        ' Searches nested containers too. It throws if no control has that name, so a renamed
        ' control fails the test at once.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Function ShowForm1() As BoardSize.Form1
        Dim form As New BoardSize.Form1
        form.Show()
        ' Lets the form process its pending show and focus messages before the test reads
        ' ActiveControl.
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub EntryPointStartsForm1WithBrowseAndResizeDisabled()
        Dim seen As New List(Of String)
        ' With keep set to Nothing, the timer also closes Form1 itself, which ends the message
        ' loop that the entry point started.
        Using closer As Timer = CloseWindows(Nothing, Sub(f) seen.Add(f.GetType().Name & " " & f.Text & " " &
                                                  Find(f, "btnOpenFile").Enabled & " " & Find(f, "btnResize").Enabled))
            ' Returns only after the timer has closed Form1. The assertion then requires that
            ' exactly one window was seen.
            GetType(BoardSize.Form1).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        End Using
        Assert.Equal({"Form1 Surfboard Re-sizer False False"}, seen)
    End Sub

    <Fact>
    Public Sub ValidatingKeepsFocusOnBadValuesAndNeverBlocksClosing()
        Dim form As BoardSize.Form1 = ShowForm1()
        Dim cLen As Control = Find(form, "tbCLen")
        ' Covers empty, non-numeric, zero and too-large input. Each value must cancel validation
        ' so that focus stays on the box.
        For Each bad As String In {"", "abc", "0", "900"}
            cLen.Text = bad
            form.SelectNextControl(cLen, True, True, True, True)
            Assert.Same(cLen, form.ActiveControl)
        Next
        ' An invalid value is still in the box, yet closing must succeed.
        form.Close()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub GoodValuesMoveFocusThroughEachBoxToBrowse()
        Dim form As BoardSize.Form1 = ShowForm1()
        Dim boxes As String() = {"tbCLen", "tbCWid", "tbCThic", "tbNLen", "tbNWid", "tbNThic", "tbZcenter"}
        Dim zCenter As Control = Find(form, "tbZcenter"), browse As Control = Find(form, "btnOpenFile")
        ' Six moves carry focus from each box to the next, ending on tbZcenter.
        For i As Integer = 0 To 5
            Find(form, boxes(i)).Text = "10"
            form.SelectNextControl(form.ActiveControl, True, True, True, True)
            Assert.Same(Find(form, boxes(i + 1)), form.ActiveControl)
        Next
        ' The first six boxes already enable Browse. A zero center is still rejected when focus
        ' tries to leave.
        zCenter.Text = "0"
        Assert.True(browse.Enabled)
        form.SelectNextControl(zCenter, True, True, True, True)
        Assert.Same(zCenter, form.ActiveControl)
        zCenter.Text = "1.25"
        form.SelectNextControl(zCenter, True, True, True, True)
        Assert.Same(browse, form.ActiveControl)
    End Sub

    <Fact>
    Public Sub CancelledBrowseShowsErrorAndLeavesResizeDisabled()
        Dim form As BoardSize.Form1 = ShowForm1()
        Dim label As String = Find(form, "lblFilePath").Text
        Dim seen As New List(Of String)
        ' Enables Browse directly, so the test does not have to fill in the boxes first.
        Find(form, "btnOpenFile").Enabled = True
        ' The timer cancels the file dialog and then closes the message box. The last caption seen
        ' must be "Error".
        Using closer As Timer = CloseWindows(form, Sub(f) seen.Add(f.Text))
            CType(Find(form, "btnOpenFile"), Button).PerformClick()
        End Using
        Assert.Equal("Error", seen.Last())
        Assert.Equal(label, Find(form, "lblFilePath").Text)
        Assert.False(Find(form, "btnResize").Enabled)
    End Sub

    <Theory>
    <InlineData("fish_top.shp")>
    <InlineData("fish_bot.shp")>
    Public Sub ResizeRewritesChosenFileAndItsPartner(ByVal chosen As String)
        ' A fresh random folder keeps runs from sharing files.
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        IO.File.WriteAllLines(IO.Path.Combine(folder, "fish_top.shp"), {"G90", "G92 X0 Y0 Z0", "G51 X1 Y1 Z1 I0 J0 K0", "G01 X10 Y20 Z3", "M30"})
        IO.File.WriteAllLines(IO.Path.Combine(folder, "fish_bot.shp"), {"G90", "G92 X0 Y0 Z0", "G01 X11 Y21 Z1", "M30"})
        Dim form As BoardSize.Form1 = ShowForm1()
        Dim values As String() = {"tbCLen", "72", "tbCWid", "20", "tbCThic", "3", "tbNLen", "75", "tbNWid", "19", "tbNThic", "2.5", "tbZcenter", "1.25"}
        For i As Integer = 0 To values.Length - 1 Step 2
            Find(form, values(i)).Text = values(i + 1)
        Next
        ' Sets the private path field by reflection in place of the file dialog.
        GetType(BoardSize.Form1).GetField("myFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, IO.Path.Combine(folder, chosen))
        Dim seen As New List(Of String)
        Find(form, "btnResize").Enabled = True
        Using closer As Timer = CloseWindows(form, Sub(f) seen.Add(f.Text))
            CType(Find(form, "btnResize"), Button).PerformClick()
        End Using
        Assert.Equal({"Success"}, seen)
        Assert.True(form.IsDisposed)
        Const g51 As String = "G51 X.95 Y1.042 Z.833 I-9.5 J-37.5 K1.25"
        ' Whichever file was chosen, its existing G51 line is replaced, and the partner file gains
        ' the same G51 line after its G92 line.
        Assert.Equal({"G90", "G92 X0 Y0 Z0", g51, "G01 X10 Y20 Z3", "M30"}, IO.File.ReadAllLines(IO.Path.Combine(folder, "fish_top.shp")))
        Assert.Equal({"G90", "G92 X0 Y0 Z0", g51, "G01 X11 Y21 Z1", "M30"}, IO.File.ReadAllLines(IO.Path.Combine(folder, "fish_bot.shp")))
        IO.Directory.Delete(folder, True)
    End Sub
End Class
