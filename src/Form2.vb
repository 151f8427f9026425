' Maintains an ordered list of entries, each a file name or a wait marker with a number (a repeat
' count, -1 for endless, or seconds to wait), and reads and writes that list plus two menu check
' states to a text file. Every edit sets Modified, and New, Open and closing the form first pass
' through Modified_Check, which may save through the Save menu handlers. LoadFile and Save_Core
' share one file format and file number 1. An embedded browser is held on the amlDir folder, where
' Save As also writes.
Option Explicit On

Public Class Form2
    ''' <summary>
    ''' Path of the list file currently being edited; Save As builds it inside amlDir, and
    ''' Modified_Check tests it to choose Save or Save As.
    ''' </summary>
    Dim file As String
    Dim ReEdit As Boolean
    ''' <summary>
    ''' Set while the browser is being sent back to amlDir, so title changes during that navigation
    ''' do not start another one.
    ''' </summary>
    Dim BusyNow As Boolean
    ''' <summary>
    ''' True once the list differs from the file on disk; LoadFile and a finished Save_Core clear
    ''' it.
    ''' </summary>
    Dim Modified As Boolean

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WebBrowser1.Navigate(amlDir)

    End Sub

    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click

        If Not Modified_Check() Then Exit Sub
        ListView1.Items.Clear()

    End Sub

    Private Sub OpenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        If Not Modified_Check() Then Exit Sub
        rlt = OpenFileDialog1.ShowDialog()
        If rlt = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ListView1.Items.Clear()
        file = OpenFileDialog1.FileName
        ' The list is already cleared and file already reassigned before this check, so a missing
        ' file leaves an empty list.
        If Not My.Computer.FileSystem.FileExists(file) Then Exit Sub

        LoadFile(file)

    End Sub

    Private Sub SaveMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveMenu.Click

        ' With no existing file behind the list, Save behaves as Save As.
        If Not My.Computer.FileSystem.FileExists(file) Then
            SaveAsMenu_Click(Nothing, Nothing)
            Exit Sub
        End If

        Save_Core()

    End Sub

    Private Sub SaveAsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsMenu.Click

        Dim tmp As String = InputBox("保存するファイル名を入力してください。", soft)
        If tmp = "" Then Exit Sub
        ' The name is joined directly to amlDir, so amlDir must end with a path separator.
        file = amlDir & tmp & ".aml"
        Save_Core()

    End Sub

    Private Sub ReEditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReEditButton.Click
        Dim tmp As String
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.SelectedItems.Count = 0 Then Exit Sub

        tmp = InputBox("繰り返し回数(-1にすると無限になります)、 " & vbCrLf & _
                       "または待機する秒数を入力してください", "修正")
        ' IsNumeric also accepts decimals and negatives, so -1 for endless repeat passes
        ' unchanged.
        If Not IsNumeric(tmp) Then Exit Sub

        ListView1.SelectedItems(0).SubItems(1).Text = tmp
        Modified = True

    End Sub
    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ListView1.Items.Remove(ListView1.SelectedItems(0))
        Modified = True

    End Sub

    Private Sub AddWaitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddWaitButton.Click

        Dim tmp As String = InputBox("待機する秒数を指定してください", "待機時間の指定")
        If Not IsNumeric(tmp) Then Exit Sub
        AddListViewItem("待機します", tmp)

    End Sub

    Private Sub ItemDownButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemDownButton.Click
        With ListView1
            Dim row As Integer
            Dim item As ListViewItem
            If .Items.Count = 0 Then Exit Sub
            If .SelectedItems.Count = 0 Then Exit Sub
            If .SelectedItems(0).Index >= .Items.Count - 1 Then Exit Sub
            row = .SelectedItems(0).Index
            item = .SelectedItems(0)
            ' Removing first shifts later items up one, so inserting at row + 1 lands after the
            ' old next item: A,B,C with B selected becomes A,C,B.
            .SelectedItems(0).Remove()
            .Items.Insert(row + 1, item)
            .Items(row + 1).Focused = True
            Modified = True
        End With

    End Sub

    Private Sub ItemUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemUpButton.Click
        With ListView1
            Dim row As Integer
            Dim item As ListViewItem
            If .Items.Count = 0 Then Exit Sub
            If .SelectedItems.Count = 0 Then Exit Sub
            ' Index 0 has no item above it, and inserting at -1 would fail.
            If .SelectedItems(0).Index <= 0 Then Exit Sub
            row = .SelectedItems(0).Index
            item = .SelectedItems(0)
            .SelectedItems(0).Remove()
            ' With A,B,C and B selected, removal gives A,C and inserting at 0 gives B,A,C.
            .Items.Insert(row - 1, item)
            .Items(row - 1).Focused = True
            Modified = True
        End With

    End Sub

    Private Sub ListView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragDrop

        Dim files As Object = e.Data.GetData(DataFormats.FileDrop)
        Dim tmp As String = files(0)
        Dim value As String

        If IO.Directory.Exists(tmp) Then
            AddListViewItem(tmp, True)
        End If

        If Not IO.File.Exists(tmp) Then Exit Sub

        ' The extension test is case sensitive, so an upper-case extension is rejected.
        If Not tmp.EndsWith(".amf") Then
            MsgBox("ドロップできるのはあやつりマウスファイル(.amf)です。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, soft)
            Exit Sub
        End If

        value = InputBox("繰り返し回数(-1にすると無限になります)", soft)
        If Not IsNumeric(value) Then
            MsgBox("整数値を入力してください。", MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, soft)
            Exit Sub
        End If

        AddListViewItem(tmp, value)

    End Sub

    Private Sub ListView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView1.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without a Copy effect here the control does not accept the drop and DragDrop never
            ' fires.
            e.Effect = DragDropEffects.Copy
            Exit Sub
        End If
        e.Effect = DragDropEffects.None

    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            ' Routing through the button reuses its selection checks and sets Modified.
            DeleteButton.PerformClick()
        End If
    End Sub

    Private Sub WebBrowser1_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.DocumentTitleChanged
        If BusyNow Then Exit Sub
        BusyNow = True

        ' LocalPath has no trailing separator, so one is added before comparing with amlDir;
        ' leaving the folder sends the browser straight back.
        If WebBrowser1.Url.LocalPath & "\" <> amlDir Then WebBrowser1.Navigate(amlDir)

    End Sub

    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        ' Navigation finished, so the next title change may trigger a redirect again.
        BusyNow = False
    End Sub

    Public Sub AddListViewItem(ByVal FileName As String, ByVal value As String)
        ' Entries other than the wait marker keep only their file name, so D:\work\move.amf is
        ' stored as move.amf.
        If FileName <> "待機します" Then FileName = IO.Path.GetFileName(FileName)
        Dim lvi As New ListViewItem(FileName, 0)
        lvi.SubItems.Add(value)
        ' Set even while LoadFile is filling the list, which is why LoadFile clears Modified
        ' afterwards.
        Modified = True
        If ListView1.Items.Count = 0 Then
            ListView1.Items.Add(lvi)
            Exit Sub
        End If
        If ListView1.SelectedItems.Count = 0 Then
            ListView1.Items.Add(lvi)
            Exit Sub
        End If
        If ListView1.SelectedItems.Count > 0 Then
            ' With ReEdit set, the focused item is replaced in place at its own index.
            If ReEdit Then
                Dim row As Integer
                row = ListView1.FocusedItem.Index
                ListView1.FocusedItem.Remove()
                ListView1.Items.Insert(row, lvi)
            Else
                ListView1.Items.Add(lvi)
                ' The new last item joins the selection, so the next added item also goes to the
                ' end.
                ListView1.Items(ListView1.Items.Count - 1).Selected = True
            End If
        End If
        ReEdit = False

    End Sub

    Private Sub LoadFile(ByVal tfile As String)
        ' Two-slot buffers: result holds one entry's name and value, and conf holds the two menu
        ' flags from the file's first record.
        Dim result() As String = New String(1) {}
        Dim conf() As Boolean = New Boolean(1) {}

        Try

            FileOpen(1, tfile, OpenMode.Input)
            Input(1, conf(0))
            Input(1, conf(1))
            ConfigMsgMenu.Checked = conf(0)
            ConfigLoopMenu.Checked = conf(1)

            ' After the flag record, each entry is a name followed by its value, read until end of
            ' file; with LoadFile called after Clear, nothing is selected, so entries are appended
            ' in file order.
            Do Until EOF(1)
                Input(1, result(0))
                Input(1, result(1))
                AddListViewItem(result(0), result(1))
            Loop

        Catch ex As Exception
            MsgBox("エラー：ファイルの読み込み" & vbCrLf & _
                   Err.Description, MsgBoxStyle.Exclamation, soft)
        End Try
        ' FileClose with no arguments closes every file this module has open, including number 1.
        FileClose()
        ' Cleared even after a read error, and entries read before the error stay in the list.
        Modified = False
    End Sub

    Private Sub Save_Core()
        Dim i As Integer
        Try
            ' Output mode overwrites any existing file; WriteLine writes comma separated, quoted
            ' fields that Input in LoadFile reads back.
            FileOpen(1, file, OpenMode.Output)
            WriteLine(1, ConfigMsgMenu.Checked, ConfigLoopMenu.Checked)

            For i = 0 To ListView1.Items.Count - 1
                WriteLine(1, ListView1.Items(i).Text, ListView1.Items(i).SubItems(1).Text)
            Next
            ' Reached only after every row is written, so a failed save leaves Modified set and
            ' Modified_Check reports the abort.
            Modified = False
        Catch ex As Exception
            MsgBox("エラー：ファイルの保存" & vbCrLf & _
                   Err.Description, MsgBoxStyle.Exclamation Or MsgBoxStyle.MsgBoxSetForeground, soft)
        Finally
            FileClose()
        End Try

    End Sub

    Private Function Modified_Check() As Boolean
        ' True lets the caller continue; False means the user cancelled or the save did not
        ' complete.
        If Not Modified Then Return True
        msgrlt = MsgBox("ファイルが変更されています。保存しますか？", _
                         MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxSetForeground, soft)
        If msgrlt = MsgBoxResult.Cancel Then Return False
        If msgrlt = MsgBoxResult.Yes Then
            If My.Computer.FileSystem.FileExists(file) Then
                SaveMenu.PerformClick()
            Else
                SaveAsMenu.PerformClick()
            End If
            ' A save that failed or was cancelled keeps the changes and the caller aborts.
            If Modified Then Return False
        End If
        ' Reached on No as well, so the changes are discarded without saving.
        Modified = False
        Return True
    End Function

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling keeps the form open when the user cancels the prompt or the save fails.
        If Not Modified_Check() Then e.Cancel = True
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

    End Sub
End Class
