' Two test classes creating forms on two threads crashed Mono's libgdiplus.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives frmPrüfsumme through its own controls, shown as the program shows it, on a file holding
''' the three bytes "abc" whose checksums are known.
''' </summary>
Public Class FormTests
    Private Const AbcMd5 As String = "900150983CD24FB0D6963F7D28E17F72"

    Private Shared Function AbcFile() As String
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllText(path, "abc")
        Return path
    End Function

    ''' <summary>
    ''' Runs act; a timer hands the first open form whose type name ends with typeName to answer.
    ''' Under Mono the file dialog and the message box are such forms while they are open.
    ''' </summary>
    Private Shared Sub WhenOpen(ByVal typeName As String, ByVal answer As Action(Of Form), ByVal act As Action)
        ' The timer is set up before act runs because act blocks while a modal dialog, a message
        ' box or Main's window is open. Only this timer's Tick, raised on the same thread during
        ' that blocking, can reach the open form. Using disposes the timer once act returns, so if
        ' no form ever matched, answer is never called.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' The timer polls every 100 ms. It is stopped before answer runs, because
                    ' answer may block or close forms and later ticks must not call it again. Exit
                    ' For is needed because closing a form changes OpenForms while it is being
                    ' enumerated.
                    For Each f As Form In Application.OpenForms
                        If f.GetType().Name.EndsWith(typeName) Then
                            timer.Stop()
                            answer(f)
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()
            act()
        End Using
    End Sub

    ''' <summary>
    ''' The search is depth-first: each control is tested before its children, so the first match in
    ''' Controls order wins. It returns Nothing when no control at any depth matches.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T AndAlso match(DirectCast(c, T)) Then Return DirectCast(c, T)
            Dim inner As T = Find(c, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Clicks "..." and answers the file dialog with path, or cancels it when path is Nothing.</summary>
    Private Shared Sub Browse(ByVal form As frmPrüfsumme, ByVal path As String)
        WhenOpen("DialogForm",
            Sub(dialog)
                ' The first DropDown-style combo box in the dialog gets the path as its text. Then
                ' the "Open" button is clicked, or "Cancel" when path is Nothing, which ends the
                ' modal dialog.
                If path IsNot Nothing Then Find(Of ComboBox)(dialog, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                Find(Of Button)(dialog, Function(b) b.Text = If(path Is Nothing, "Cancel", "Open")).PerformClick()
            End Sub,
            AddressOf form.BrowseButton.PerformClick)
    End Sub

    ''' <summary>Calls one of a control's protected On... methods, as Windows Forms does for a user's action.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up on Control rather than on target's own type, and Invoke passes e
        ' as its single argument.
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    Private Shared Function Drop(ByVal form As frmPrüfsumme, ByVal path As String) As DragDropEffects
        ' Effect starts at None and Copy is the only allowed effect. The same args object goes
        ' through DragEnter and DragDrop, so the Effect the form's handler sets is what Drop
        ' returns: Copy for a file, None for refused data.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Raise(form.PathTextBox, "OnDragEnter", e)
        Raise(form.PathTextBox, "OnDragDrop", e)
        Return e.Effect
    End Function

    ''' <summary>Runs act and returns the text of the message box that it shows, after closing it.</summary>
    Private Shared Function MessageOf(ByVal act As Action) As String
        Dim message As String = Nothing
        WhenOpen("MessageBoxForm",
            Sub(box)
                ' The text is read through reflection while the box is still open. Once the box
                ' closes, message holds it for the caller.
                message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)
                ' The first button found is clicked, whatever its text, to close the box so that
                ' act can return.
                Find(Of Button)(box, Function(b) True).PerformClick()
            End Sub,
            act)
        Return message
    End Function

    <Fact>
    Public Sub MainShowsTheWindowWithMd5Checked()
        Dim title As String = Nothing, visible As Boolean, md5 As Boolean
        ' The title, visibility and radio state are captured inside the callback, while the window
        ' that Main shows is open. Closing it lets Main return.
        WhenOpen("frmPrüfsumme",
            Sub(f)
                title = f.Text
                visible = f.Visible
                md5 = DirectCast(f, frmPrüfsumme).Md5RadioButton.Checked
                f.Close()
            End Sub,
            AddressOf frmPrüfsumme.Main)
        Assert.Equal("Prüfsumme", title)
        Assert.True(visible)
        Assert.True(md5)
    End Sub

    <Fact>
    Public Sub BrowseShowsThePathAndItsMd5()
        Dim path As String = AbcFile()
        ' Show is used rather than ShowDialog, so the test keeps control of the thread and can
        ' drive the form directly.
        Using form As New frmPrüfsumme
            form.Show()
            Browse(form, path)
            Assert.Equal(path, form.PathTextBox.Text)
            Assert.Equal(AbcMd5, form.ResultTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CancelEmptiesBothFields()
        Using form As New frmPrüfsumme
            form.Show()
            ' A file is dropped first, so both fields hold values that the cancelled dialog must
            ' then clear.
            Drop(form, AbcFile())
            Browse(form, Nothing)
            Assert.Equal("", form.PathTextBox.Text)
            Assert.Equal("", form.ResultTextBox.Text)
            ' Choosing another method after the cancel must not bring back a checksum; the result
            ' field stays "".
            form.Sha1RadioButton.Checked = True
            Assert.Equal("", form.ResultTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DropShowsThePathAndItsMd5()
        Dim path As String = AbcFile()
        Using form As New frmPrüfsumme
            form.Show()
            Assert.Equal(DragDropEffects.Copy, Drop(form, path))
            Assert.Equal(path, form.PathTextBox.Text)
            Assert.Equal(AbcMd5, form.ResultTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DropOfTextIsRefusedAndOfAFolderShowsWhyThereIsNoChecksum()
        ' GetTempPath names a folder, not a file. Dropping it must show a message that contains
        ' this path.
        Dim folder As String = IO.Path.GetTempPath()
        Using form As New frmPrüfsumme
            form.Show()
            ' These args carry only plain text with no file list, so the DragEnter handler must
            ' leave Effect at None.
            Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "abc"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
            Raise(form.PathTextBox, "OnDragEnter", text)
            Assert.Equal(DragDropEffects.None, text.Effect)
            ' The folder drop runs inside MessageOf because the message box it shows blocks until
            ' it is closed.
            Assert.Contains(folder, MessageOf(Sub() Drop(form, folder)))
            Assert.Equal("", form.ResultTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachMethodGivesItsChecksum()
        Using form As New frmPrüfsumme
            form.Show()
            ' Picked before any file: nothing to compute, nothing fails, and the choice holds.
            form.Sha1RadioButton.Checked = True
            Assert.Equal("", form.ResultTextBox.Text)
            Drop(form, AbcFile())
            ' From here on, each radio change alone must recompute the result for the dropped
            ' file, with no new drop.
            Assert.Equal("A9993E364706816ABA3E25717850C26C9CD0D89D", form.ResultTextBox.Text)
            form.Sha256RadioButton.Checked = True
            Assert.Equal("BA7816BF8F01CFEA414140DE5DAE2223B00361A396177A9CB410FF61F20015AD", form.ResultTextBox.Text)
            form.Sha384RadioButton.Checked = True
            Assert.Equal("CB00753F45A35E8BB5A03D699AC65007272C32AB0EDED1631A8B605A43FF5BED8086072BA1E7CC2358BAECA134C825A7", form.ResultTextBox.Text)
            form.Sha512RadioButton.Checked = True
            Assert.Equal("DDAF35A193617ABACC417349AE20413112E6FA4E89A97EA20A9EEEE64B55D39A2192992A274FC1A836BA3C23A3FEEBBD454D4423643CE80E2A9AC94FA54CA49F", form.ResultTextBox.Text)
            form.Md5RadioButton.Checked = True
            Assert.Equal(AbcMd5, form.ResultTextBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickSelectsTheWholeChecksum()
        Using form As New frmPrüfsumme
            form.Show()
            Drop(form, AbcFile())
            ' OnClick is invoked directly, as a user's click would trigger it, so the form's own
            ' click handling selects the text.
            Raise(form.ResultTextBox, "OnClick", EventArgs.Empty)
            Assert.Equal(AbcMd5, form.ResultTextBox.SelectedText)
        End Using
    End Sub

    <Fact>
    Public Sub EveryControlStaysInsideTheWindowAsTheChecksumChanges()
        Using form As New frmPrüfsumme
            form.Show()
            Drop(form, AbcFile())
            form.Sha512RadioButton.Checked = True
            AssertAllInside(form)
            ' The width while the longest checksum is shown is kept, so the test can check that
            ' going back to MD5 makes the window narrower.
            Dim wide As Integer = form.Width
            form.Md5RadioButton.Checked = True
            AssertAllInside(form)
            Assert.True(form.Width < wide)
        End Using
    End Sub

    Private Shared Sub AssertAllInside(ByVal form As Form)
        ' DoEvents lets pending layout messages run, so Bounds and the scrollbar state reflect the
        ' latest checksum change.
        Application.DoEvents()
        Assert.False(form.HorizontalScroll.Visible OrElse form.VerticalScroll.Visible, "scrollbars")
        ' Only the form's direct children are checked. Controls nested inside them are not
        ' compared with the client area.
        For Each c As Control In form.Controls
            Assert.True(form.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString() & " outside " & form.ClientRectangle.ToString())
        Next
    End Sub

    <Fact>
    Public Sub InfoShowsTitleAndVersion()
        Dim message As String
        Using form As New frmPrüfsumme
            form.Show()
            ' The info item is clicked while the form is still shown. The message is checked after
            ' Using has disposed the form.
            message = MessageOf(AddressOf form.InfoMenuItem.PerformClick)
        End Using
        Assert.Contains("Prüfsumme", message)
        Assert.Contains(GetType(frmPrüfsumme).Assembly.GetName().Version.ToString(), message)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim form As New frmPrüfsumme
        form.Show()
        form.ExitMenuItem.PerformClick()
        ' Disposal is checked right after the click, without DoEvents, so the exit item must
        ' dispose the window at once.
        Assert.True(form.IsDisposed)
    End Sub
End Class
