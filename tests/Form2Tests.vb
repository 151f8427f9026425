<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's real entry point and checks that the main form shows and the list folder
''' exists.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsForm2AsTheMainFormAndMakesTheListFolder()
        ' Removes the list folder first, so the check at the end proves that starting the program
        ' makes it.
        If IO.Directory.Exists(am.amlDir) Then IO.Directory.Delete(am.amlDir, True)
        Dim shown As Boolean
        ' Main blocks until the main form closes, so this timer runs inside its message loop to
        ' record visibility and then close the form.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    shown = am.My.Forms.Form2.Visible
                                    am.My.Forms.Form2.Close()
                                End Sub
        closer.Start()
        am.My.MyApplication.Main(New String() {})
        Assert.True(shown)
        Assert.True(IO.Directory.Exists(am.amlDir))
    End Sub
End Class

''' <summary>
''' Drives a shown Form2 through its buttons, menus and list events, answering its modal dialogs
''' from a timer; xUnit builds a new instance per test, so each test gets a fresh form and temp
''' folder.
''' </summary>
Public Class Form2Tests
    Implements IDisposable

    Private ReadOnly form As New am.Form2
    ''' <summary>
    ''' Dropped files are written here; Dispose removes the folder.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Where the tests expect Save As with the reply "test" to write; Open reads it back by this
    ''' full path.
    ''' </summary>
    Private ReadOnly saved As String = am.amlDir & "test.aml"
    ''' <summary>
    ''' Ticks inside the message loop of any open modal dialog, which is how dialogs get answered
    ''' while an action blocks.
    ''' </summary>
    Private WithEvents answerer As New Timer With {.Interval = 50}
    Private answers As New Queue(Of String)
    ''' <summary>
    ''' How many dialogs the timer has handled during the current action.
    ''' </summary>
    Private shown As Integer

    Public Sub New()
        ' The program's start makes the list folder; these tests make Form2 without it.
        IO.Directory.CreateDirectory(am.amlDir)
        form.Show()
        answerer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        answerer.Dispose()
        IO.Directory.Delete(folder, True)
        ' File.Delete does not fail when the file is absent, so tests that never save still clean
        ' up.
        IO.File.Delete(saved)
    End Sub

    ' Does what the user does and answers the dialogs that it opens, in order: a reply is typed
    ' into the dialog's text field and its default button pressed, or else names the button.
    Private Sub Answering(action As Action, ParamArray replies() As String)
        answers = New Queue(Of String)(replies)
        shown = 0
        action()
        ' An unexpected or missing dialog changes the count and fails the test; for example, New
        ' with "No" must open exactly one dialog.
        Assert.Equal(replies.Length, shown)
    End Sub

    Private Sub answerer_Tick(sender As Object, e As EventArgs) Handles answerer.Tick
        ' The last modal form is the innermost open dialog.
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
        If dialog Is Nothing Then Exit Sub
        shown += 1
        ' A dialog beyond the given replies gets Nothing, which clears a field or matches no
        ' button, and also pushes the count past the expected number.
        Dim reply As String = If(answers.Count > 0, answers.Dequeue(), Nothing)
        ' AndAlso binds tighter than OrElse: a TextBox, or a ComboBox the user can type into; only
        ' the dialog's top-level controls are searched.
        Dim field As Control = dialog.Controls.Cast(Of Control)().FirstOrDefault(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
        If field IsNot Nothing Then
            field.Text = reply
            dialog.AcceptButton.PerformClick()
            Exit Sub
        End If
        Dim button As Button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = reply)
        ' With no button of that text, the dialog is closed as its close box would.
        If button Is Nothing Then dialog.Close() Else button.PerformClick()
    End Sub

    ' Raises the list's event as a drop or a key press on it does.
    Private Sub Raise(handler As String, args As EventArgs)
        ' OnDragDrop and OnKeyUp are protected on Control, so reflection calls them to run the
        ' form's handlers without real input.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.ListView1, {args})
    End Sub

    Private Sub Drop(name As String, ParamArray replies() As String)
        Dim path As String = IO.Path.Combine(folder, name)
        ' The file is created empty so the dropped path exists.
        IO.File.WriteAllText(path, "")
        Dim data As New DataObject(DataFormats.FileDrop, New String() {path})
        Answering(Sub() Raise("OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), replies)
    End Sub

    Private Sub AddWait(ParamArray seconds() As String)
        For Each value As String In seconds
            ' Each click opens one dialog, so each value is answered by its own call.
            Answering(AddressOf form.AddWaitButton.PerformClick, value)
        Next
    End Sub

    Private Function Rows() As String()
        ' A row reads as its text and first subitem, such as "walk.amf=3".
        Return form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
    End Function

    Private Sub SelectRow(index As Integer)
        form.ListView1.Items(index).Selected = True
    End Sub

    <Fact>
    Public Sub NewClearsTheList()
        AddWait("5")
        ' The unsaved row makes New ask once; "No" discards it.
        Answering(AddressOf form.NewButton.PerformClick, "No")
        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub WaitAddsARowOnlyForANumber()
        ' "soon" is not a number, so its dialog adds no row.
        AddWait("5", "soon")
        Assert.Equal({"待機します=5"}, Rows())
    End Sub

    <Fact>
    Public Sub DropAddsAnAmfFileWithItsRepeatCountAndRefusesOthers()
        Drop("walk.amf", "3")
        ' "many" is refused as a count, and the message is answered OK.
        Drop("walk.amf", "many", "OK")
        ' Only .amf files are accepted; the refusal is one message box.
        Drop("walk.txt", "OK")
        Assert.Equal({"walk.amf=3"}, Rows())
        Answering(AddressOf form.NewButton.PerformClick, "No")
    End Sub

    <Fact>
    Public Sub EditSetsTheSelectedRowsValueOnlyToANumber()
        AddWait("5", "6")
        ' After saving, the edits below are new changes, so the New at the end still asks.
        Answering(AddressOf form.SaveAsMenu.PerformClick, "test")
        SelectRow(1)
        Answering(AddressOf form.ReEditButton.PerformClick, "7")
        ' "later" is not a number, so the row keeps 7.
        Answering(AddressOf form.ReEditButton.PerformClick, "later")
        Assert.Equal({"待機します=5", "待機します=7"}, Rows())
        Answering(AddressOf form.NewButton.PerformClick, "No")
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedRowAndMarksTheListChanged()
        AddWait("5", "6", "7")
        SelectRow(0)
        Answering(AddressOf form.DeleteButton.PerformClick)
        SelectRow(1)
        ' Trace: 5,6,7 minus row 0 leaves 6,7; row 1 is 7, removed by the Delete key, leaving 6.
        Answering(Sub() Raise("OnKeyUp", New KeyEventArgs(Keys.Delete)))
        Assert.Equal({"待機します=6"}, Rows())
        Answering(AddressOf form.NewButton.PerformClick, "No")
    End Sub

    <Fact>
    Public Sub UpAndDownMoveTheSelectedRowWithinTheList()
        AddWait("1", "2", "3")
        Answering(AddressOf form.SaveAsMenu.PerformClick, "test")
        SelectRow(0)
        ' Trace: Up on the top row changes nothing; Down gives 2,1,3, then 2,3,1; Down on the
        ' bottom row changes nothing.
        Answering(AddressOf form.ItemUpButton.PerformClick)
        Answering(AddressOf form.ItemDownButton.PerformClick)
        Answering(AddressOf form.ItemDownButton.PerformClick)
        Answering(AddressOf form.ItemDownButton.PerformClick)
        Assert.Equal({"待機します=2", "待機します=3", "待機します=1"}, Rows())
        Answering(AddressOf form.ItemUpButton.PerformClick)
        Assert.Equal({"待機します=2", "待機します=1", "待機します=3"}, Rows())
        Answering(AddressOf form.NewButton.PerformClick, "No")
    End Sub

    <Fact>
    Public Sub SaveAsWritesToTheListFolderAndOpenReadsItBack()
        Drop("walk.amf", "3")
        AddWait("5")
        form.ConfigMsgMenu.PerformClick()
        Answering(AddressOf form.SaveAsMenu.PerformClick, "test")
        ' Toggled after saving, so the read-back values below must come from the file.
        form.ConfigMsgMenu.PerformClick()
        form.ConfigLoopMenu.PerformClick()
        ' No dialog is expected, so option toggles are not treated as unsaved changes.
        Answering(AddressOf form.NewButton.PerformClick)
        Answering(AddressOf form.OpenButton.PerformClick, saved)
        Assert.Equal({"walk.amf=3", "待機します=5"}, Rows())
        Assert.True(form.ConfigMsgMenu.Checked)
        Assert.False(form.ConfigLoopMenu.Checked)
        Answering(AddressOf form.NewButton.PerformClick)
    End Sub

    <Fact>
    Public Sub OpenShowsAnErrorForAFileThatCantBeRead()
        Dim path As String = IO.Path.Combine(folder, "broken.aml")
        IO.File.WriteAllText(path, "broken")
        ' The path is typed into the open dialog, then the error message is answered OK.
        Answering(AddressOf form.OpenButton.PerformClick, path, "OK")
        Assert.Empty(Rows())
    End Sub

    <Fact>
    Public Sub SaveWritesOverTheOpenFileOrGoesOnToSaveAsWhichNeedsAName()
        ' An empty name in Save As saves nothing; the check looks for a file named only by the
        ' extension.
        Answering(AddressOf form.SaveMenu.PerformClick, "")
        Assert.False(IO.File.Exists(am.amlDir & ".aml"))
        Answering(AddressOf form.SaveMenu.PerformClick, "test")
        AddWait("5")
        ' With the file open, Save writes over it without a dialog.
        Answering(AddressOf form.SaveMenu.PerformClick)
        Assert.Equal(2, IO.File.ReadAllLines(saved).Length)
    End Sub

    <Fact>
    Public Sub UnsavedChangesAskToSaveBeforeNewOpenAndClose()
        AddWait("5", "6")
        SelectRow(1)
        Answering(AddressOf form.DeleteButton.PerformClick)
        Answering(AddressOf form.Close, "Cancel")
        ' "Yes" leads to Save As, whose empty name saves nothing, so the form stays open.
        Answering(AddressOf form.Close, "Yes", "")
        Assert.True(form.Visible)
        ' Saves as test, then opens it; the list holds 5 because 6 was deleted.
        Answering(AddressOf form.OpenButton.PerformClick, "Yes", "test", saved)
        Assert.Equal({"待機します=5"}, Rows())
        SelectRow(0)
        Answering(AddressOf form.DeleteButton.PerformClick)
        Answering(AddressOf form.NewButton.PerformClick, "No")
        Answering(AddressOf form.NewButton.PerformClick)
        ' The discarded delete never reached the file, so it keeps its two lines.
        Assert.Equal(2, IO.File.ReadAllLines(saved).Length)
    End Sub
End Class
