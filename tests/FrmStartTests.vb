<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FrmStartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random folder under the system temp path, so files and merged output
    ''' from one test never reach another.
    ''' </summary>
    Private ReadOnly temp As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly f As New frmStart

    Public Sub New()
        Directory.CreateDirectory(temp)
        ' moMain is shared module state. That is why the assembly turns off parallel test runs.
        ' The trailing backslash makes merge output land directly inside temp, where Target looks
        ' for it.
        moMain.workVerz = temp & "\"
        ' Showing the form makes its buttons selectable, which PerformClick needs before it raises
        ' Click.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before the recursive delete, which also removes any merged output
        ' folders a test created.
        f.Dispose()
        Directory.Delete(temp, True)
    End Sub

    ' Clicks the button; a timer hands the window that opens (message box or file dialog) to
    ' answer, or closes it. Returns whether such a window came.
    Private Function Click(button As Button, Optional answer As Func(Of Form, Boolean) = Nothing) As Boolean
        ' seen is set from the timer's Tick, which runs on the same UI thread through the message
        ' loop of the window that opened, so no locking is needed.
        Dim seen As Boolean = False
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog IsNot f AndAlso dialog.Visible AndAlso dialog.IsHandleCreated Then
                        If answer Is Nothing Then
                            dialog.Close()
                        ElseIf Not answer(dialog) Then
                            Exit Sub
                        End If
                        seen = True
                        ' Only the first handled window is answered. Stopping the timer keeps
                        ' later windows from being closed behind the test's back.
                        timer.Stop()
                        Exit Sub
                    End If
                Next
            End Sub
        timer.Start()
        ' PerformClick returns only once any window it opened is closed. If no window opens, no
        ' message is pumped and Tick never runs, so Click returns False. That is what the
        ' Assert.False checks rely on.
        button.PerformClick()
        timer.Dispose()
        Return seen
    End Function

    ' Answers a file dialog: types fileName (Nothing cancels), then clicks Open or Cancel.
    Private Function FileDialogAnswer(fileName As String) As Func(Of Form, Boolean)
        Return Function(dialog)
                   Dim all = Controls(dialog)
                   ' The file-name box is the first control whose exact type is ComboBox and whose
                   ' text is empty; a derived type does not match.
                   Dim nameBox = all.FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "")
                   ' Open and Cancel are found by their caption text.
                   Dim button = all.OfType(Of Button).FirstOrDefault(Function(b) b.Text = If(fileName Is Nothing, "Cancel", "Open"))
                   ' Returning False makes Click retry on its next tick instead of giving up.
                   If nameBox Is Nothing OrElse button Is Nothing Then Return False
                   If fileName IsNot Nothing Then nameBox.Text = fileName
                   button.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Depth first: each control is followed by all of its descendants, so boxes nested in panels
    ''' are found too.
    ''' </summary>
    Private Shared Function Controls(parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Controls(c))
        Next
        Return all
    End Function

    ''' <summary>
    ''' The fields are set directly instead of through the file dialogs, and a valid add must show
    ''' no window.
    ''' </summary>
    Private Sub AddPair(kern As String, betr As String)
        f.lblQKernDat.Text = kern
        f.lblQBetrDat.Text = betr
        Assert.False(Click(f.cmdHinzufügen))
    End Sub

    ' A user's click on a row: that row alone is selected, then the list's Click is raised.
    Private Sub ClickRow(index As Integer)
        f.lvwQuellen.SelectedItems.Clear()
        f.lvwQuellen.Items(index).Selected = True
        ' Setting Selected raises no Click. OnClick is protected, so it is invoked by reflection
        ' to act like a mouse click on the list.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(f.lvwQuellen, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Each added pair shows as three rows: core file, care file and an empty separator row.
    ''' </summary>
    Private Function Rows() As String()
        Return f.lvwQuellen.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    Private Function Selected() As Integer()
        Return f.lvwQuellen.SelectedIndices.Cast(Of Integer).ToArray()
    End Function

    Private Function WriteFile(name As String, ParamArray lines As String()) As String
        Dim file = Path.Combine(temp, name)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' Files are written with moMain.enc, the same encoding the assertions read back with, so
        ' umlauts and the · separator survive.
        IO.File.WriteAllLines(file, lines, moMain.enc)
        Return file
    End Function

    Private Function Target() As String
        ' The folder name ends in today's date as eight digits, day then month then year.
        Return Path.Combine(temp, "DB-Zusammenführung_" & Now.ToString("ddMMyyyy"))
    End Function

    <Fact>
    Public Sub TitleShowsMajorAndMinorVersion()
        Dim v = GetType(frmStart).Assembly.GetName().Version
        Assert.Equal("proBADO2_DB-Zusammenführung v" & v.Major & "." & v.Minor, f.Text)
    End Sub

    <Fact>
    Public Sub ChoosingFilesFillsTheirFields()
        Dim kern = WriteFile("a/kernDat.txt", "00001·x")
        Dim betr = WriteFile("a/betrDat.txt", "00001·y")
        Assert.True(Click(f.cmdAuswahlKernDat, FileDialogAnswer(kern)))
        Assert.True(Click(f.cmdAuswahlBetrDat, FileDialogAnswer(betr)))
        Assert.Equal(kern, f.lblQKernDat.Text)
        Assert.Equal(betr, f.lblQBetrDat.Text)
    End Sub

    <Fact>
    Public Sub CancelledDialogLeavesTheField()
        f.lblQKernDat.Text = "alt"
        Assert.True(Click(f.cmdAuswahlKernDat, FileDialogAnswer(Nothing)))
        Assert.Equal("alt", f.lblQKernDat.Text)
    End Sub

    <Fact>
    Public Sub AddingAPairAddsThreeRowsAndClearsTheFields()
        AddPair("k1", "b1")
        Assert.Equal({"k1", "b1", ""}, Rows())
        Assert.Equal("", f.lblQKernDat.Text)
        Assert.Equal("", f.lblQBetrDat.Text)
    End Sub

    <Fact>
    Public Sub AddingIsRefusedForAnEmptyFieldTheSameFileOrAListedFile()
        f.lblQBetrDat.Text = "b1"
        ' An empty core field brings up a window, the list stays empty and the other field keeps
        ' its text.
        Assert.True(Click(f.cmdHinzufügen))
        Assert.Empty(Rows())
        Assert.Equal("b1", f.lblQBetrDat.Text)
        AddPair("k1", "b1")
        ' The two refused cases are the same file in both fields, and a care file that is already
        ' listed.
        For Each pair In {({"k2", "k2"}), ({"k2", "b1"})}
            f.lblQKernDat.Text = pair(0)
            f.lblQBetrDat.Text = pair(1)
            Assert.True(Click(f.cmdHinzufügen))
            Assert.Equal({"k1", "b1", ""}, Rows())
            Assert.Equal(pair(0), f.lblQKernDat.Text)
            Assert.Equal(pair(1), f.lblQBetrDat.Text)
        Next
    End Sub

    <Fact>
    Public Sub ClickingAnyRowOfAPairSelectsItsTwoFileRows()
        AddPair("k1", "b1")
        AddPair("k2", "b2")
        ' With two pairs, rows 3 to 5 belong to the second pair. Clicking its separator row 5
        ' selects rows 3 and 4, and clicking row 1 selects rows 0 and 1.
        ClickRow(5)
        Assert.Equal({3, 4}, Selected())
        ClickRow(1)
        Assert.Equal({0, 1}, Selected())
    End Sub

    <Fact>
    Public Sub RemovingTakesTheSelectedPairsThreeRows()
        AddPair("k1", "b1")
        AddPair("k2", "b2")
        AddPair("k3", "b3")
        ClickRow(4)
        ' Row 4 belongs to the second pair, so rows 3 to 5 go and the third pair moves up.
        Assert.False(Click(f.cmdEntfernen))
        Assert.Equal({"k1", "b1", "", "k3", "b3", ""}, Rows())
        ' A row selected with the keyboard raises no Click.
        f.lvwQuellen.SelectedItems.Clear()
        f.lvwQuellen.Items(1).Selected = True
        ' Without a Click, only row 1 is selected, yet the whole first pair, rows 0 to 2, is
        ' removed.
        Assert.False(Click(f.cmdEntfernen))
        Assert.Equal({"k3", "b3", ""}, Rows())
    End Sub

    <Fact>
    Public Sub RemovingWithNothingSelectedChangesNothing()
        AddPair("k1", "b1")
        ' With no selection, a window appears and the rows are kept.
        Assert.True(Click(f.cmdEntfernen))
        Assert.Equal({"k1", "b1", ""}, Rows())
    End Sub

    <Fact>
    Public Sub MergeRenumbersAllPairsIntoOneNewFolder()
        AddPair(WriteFile("a/kernDat.txt", "00003·Müller·Jürgen", "00007·Weiß·Käthe"),
                WriteFile("a/betrDat.txt", "00003·Hausbesuch·groß", "00007·Anruf·süß", "00003·Rückfrage·ärgerlich"))
        AddPair(WriteFile("b/kernDat.txt", "00001·Öztürk·Ömer", "00002·Straße·Ünal"),
                WriteFile("b/betrDat.txt", "00002·Termin·Übung", "00001·Brief·Äpfel", "00002·Notiz·ß"))
        ' Ids are renumbered across pairs in list order. Pair a's 00003 and 00007 become 00001 and
        ' 00002; pair b's 00001 and 00002 become 00003 and 00004. Care rows take their core row's
        ' new id and are sorted by it, keeping their order within one id: Brief 00003, then Termin
        ' and Notiz as 00004.
        Assert.True(Click(f.cmdZusammenfassen))
        Assert.Equal({"00001·Müller·Jürgen", "00002·Weiß·Käthe", "00003·Öztürk·Ömer", "00004·Straße·Ünal"},
                     IO.File.ReadAllLines(Path.Combine(Target(), "kernDat.txt"), moMain.enc))
        Assert.Equal({"00001·Hausbesuch·groß", "00001·Rückfrage·ärgerlich", "00002·Anruf·süß",
                      "00003·Brief·Äpfel", "00004·Termin·Übung", "00004·Notiz·ß"},
                     IO.File.ReadAllLines(Path.Combine(Target(), "betrDat.txt"), moMain.enc))
    End Sub

    <Fact>
    Public Sub MergeGoesToANumberedFolderWhenTodaysExists()
        AddPair(WriteFile("a/kernDat.txt", "00001·a"), WriteFile("a/betrDat.txt", "00001·b"))
        AddPair(WriteFile("b/kernDat.txt", "00001·c"), WriteFile("b/betrDat.txt", "00001·d"))
        ' An existing folder for today is left empty, and the merge goes to the same name with
        ' "_1" appended.
        Directory.CreateDirectory(Target())
        Assert.True(Click(f.cmdZusammenfassen))
        Assert.Empty(Directory.GetFileSystemEntries(Target()))
        Assert.Equal({"00001·a", "00002·c"}, IO.File.ReadAllLines(Path.Combine(Target() & "_1", "kernDat.txt"), moMain.enc))
    End Sub

    <Fact>
    Public Sub MergeOfOnePairWritesNothing()
        AddPair(WriteFile("a/kernDat.txt", "00001·a"), WriteFile("a/betrDat.txt", "00001·b"))
        Assert.True(Click(f.cmdZusammenfassen))
        ' A window appears, but only the input folder remains, so a single pair creates no output
        ' folder.
        Assert.Equal({Path.Combine(temp, "a")}, Directory.GetFileSystemEntries(temp))
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Assert.False(Click(f.cmdExit))
        ' Exit shows no window and disposes the form itself.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub SteuerungSetsTheFieldThatFeedBackNames()
        ' feedBack picks the field and feedBack1 is its new text. A feedBack1 of "exit" leaves
        ' both fields as they were.
        moMain.feedBack = "kernDat"
        moMain.feedBack1 = "k.txt"
        f.steuerung()
        moMain.feedBack = "betreuungenDat"
        moMain.feedBack1 = "b.txt"
        f.steuerung()
        Assert.Equal("k.txt", f.lblQKernDat.Text)
        Assert.Equal("b.txt", f.lblQBetrDat.Text)
        moMain.feedBack1 = "exit"
        f.steuerung()
        Assert.Equal("k.txt", f.lblQKernDat.Text)
        Assert.Equal("b.txt", f.lblQBetrDat.Text)
    End Sub

    <Fact>
    Public Sub TextHelpers()
        ' Ids are padded to five digits. marRight with a count past the length gives the whole
        ' string. getDSPara splits on · with 1-based fields, and a missing field gives "". getPfad
        ' keeps the trailing backslash and gives "" when there is no folder.
        Assert.Equal("00042", moMain.formatiereID(42))
        Assert.Equal("ab", moMain.marLeft("abc", 2))
        Assert.Equal("bc", moMain.marRight("abc", 2))
        Assert.Equal("abc", moMain.marRight("abc", 9))
        Assert.Equal("00001", moMain.getDSPara("00001·Müller·Jürgen", 1))
        Assert.Equal("Müller", moMain.getDSPara("00001·Müller·Jürgen", 2))
        Assert.Equal("Jürgen", moMain.getDSPara("00001·Müller·Jürgen", 3))
        Assert.Equal("", moMain.getDSPara("00001·Müller·Jürgen", 4))
        Assert.Equal("C:\daten\", moMain.getPfad("C:\daten\kernDat.txt"))
        Assert.Equal("", moMain.getPfad("kernDat.txt"))
    End Sub
End Class
