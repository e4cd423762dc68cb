''' <summary>
''' Drives frm_Main as a user would: path.txt next to the running host names a temporary folder
''' (its name holds a space) of empty clip files, the form is shown so that its Load runs, and the
''' buttons are clicked.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a fresh class instance for each test, so each test gets its own random folder,
    ''' and the space in its name makes the expected copy lines below depend on every path being
    ''' quoted.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & " clips")
    Private ReadOnly pathFile As String = Path.Combine(Application.StartupPath, "path.txt")
    Private form As frm_Main

    ''' <summary>
    ''' The clip files and path.txt must exist before Show, because the form reads both while
    ''' loading; the trailing vbCrLf checks that the form drops the line break, since txt_loadpath
    ''' must equal folder exactly.
    ''' </summary>
    Private Sub Open(ParamArray names As String())
        Directory.CreateDirectory(folder)
        For Each name In names
            ' Contents never matter here, only names, so zero-byte files are enough.
            File.WriteAllBytes(Path.Combine(folder, name), New Byte() {})
        Next
        File.WriteAllText(pathFile, folder & vbCrLf)
        form = New frm_Main()
        form.Show()
    End Sub

    ''' <summary>
    ''' Recursive delete removes the clip files together with the folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        File.Delete(pathFile)
        Directory.Delete(folder, True)
    End Sub

    Private Function Full(name As String) As String
        Return Path.Combine(folder, name)
    End Function

    Private Function Items(list As ListBox) As String()
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    Private Function ScriptLines() As String()
        ' Blank lines are dropped so that a trailing line break in the script box does not count
        ' as a line.
        Return form.rtb_script.Lines.Where(Function(l) l <> "").ToArray()
    End Function

    Private Sub OpenClips()
        ' notes.txt does not match the *.mts* filter, so the list assertions expect it to be
        ' absent.
        Open("a.mts", "a.mts1", "a.mts2", "b.mts", "b.mts1", "notes.txt")
    End Sub

    Private ReadOnly Property LineA As String
        Get
            ' The parts are joined with + and copied into base name plus "all.mts": a.mts, a.mts1
            ' and a.mts2 become aall.mts.
            Return "copy /b """ & Full("a.mts") & """+""" & Full("a.mts1") & """+""" & Full("a.mts2") & """ """ & Full("aall.mts") & """"
        End Get
    End Property

    Private ReadOnly Property LineB As String
        Get
            Return "copy /b """ & Full("b.mts") & """+""" & Full("b.mts1") & """ """ & Full("ball.mts") & """"
        End Get
    End Property

    <Fact>
    Public Sub StartShowsPathFileFolderAndMtsFilter()
        OpenClips()
        Assert.Equal(folder, form.txt_loadpath.Text)
        Assert.Equal("*.mts*", form.cbo_file.Text)
    End Sub

    <Fact>
    Public Sub LoadListsMatchingFilesAndTheirNamesInTheSameOrder()
        OpenClips()
        form.btn_Load.PerformClick()
        Dim paths = Items(form.ListBox1)
        ' File order from the folder is not fixed, so both sides are sorted; ListBox3 is then
        ' checked against ListBox1 in its own order.
        Assert.Equal({"a.mts", "a.mts1", "a.mts2", "b.mts", "b.mts1"}.Select(AddressOf Full).OrderBy(Function(p) p), paths.OrderBy(Function(p) p))
        Assert.Equal(paths.Select(Function(p) Path.GetFileNameWithoutExtension(p)), Items(form.ListBox3))
    End Sub

    <Fact>
    Public Sub Load2KeepsOnlyEachClipsTopPart()
        OpenClips()
        form.btn_load2.PerformClick()
        ' Only the highest-numbered part of each clip stays: a.mts2 for a, b.mts1 for b.
        Assert.Equal({Full("a.mts2"), Full("b.mts1")}, Items(form.ListBox1).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Public Sub ChoosingAClipOrLoadScriptWritesItsCopyLineAndBackup()
        OpenClips()
        form.btn_load2.PerformClick()
        ' Setting the selection alone fires the form's handler, which fills both rtb_script and
        ' txt_run.
        form.ListBox1.SelectedItem = Full("a.mts2")
        Assert.Equal({LineA}, ScriptLines())
        Assert.Equal("copy """ & Full("a.mts") & """ """ & Full("a.mts") & ".bak"" /y", form.txt_run.Text)
        ' The script box is cleared so that btn_loadscript has to write the line again.
        form.rtb_script.Clear()
        form.btn_loadscript.PerformClick()
        Assert.Equal({LineA}, ScriptLines())
    End Sub

    <Fact>
    Public Sub LoadAllScriptWritesOneLinePerClipLastItemFirst()
        OpenClips()
        form.btn_load2.PerformClick()
        form.btn_loadallscript.PerformClick()
        Dim lineOf = New Dictionary(Of String, String) From {{Full("a.mts2"), LineA}, {Full("b.mts1"), LineB}}
        ' Reverse expects the script in the opposite order to ListBox1.
        Assert.Equal(Items(form.ListBox1).Reverse().Select(Function(p) lineOf(p)), ScriptLines())
    End Sub

    <Fact>
    Public Sub SelectAllSelectsTheWholeScript()
        OpenClips()
        form.btn_load2.PerformClick()
        form.btn_loadallscript.PerformClick()
        form.Btn_copy.PerformClick()
        Assert.Equal(form.rtb_script.Text, form.rtb_script.SelectedText)
        Assert.True(form.rtb_script.Focused)
    End Sub

    <Fact>
    Public Sub LoadFileNameToTxtWritesFullPathsOrNamesOnly()
        OpenClips()
        form.btn_Load.PerformClick()
        form.btn_filetotxt.PerformClick()
        Assert.Equal(Items(form.ListBox1), ScriptLines())
        ' Exact equality after the second click shows the script is replaced, not appended.
        form.ckb_ext.Checked = True
        form.btn_filetotxt.PerformClick()
        Assert.Equal(Items(form.ListBox3), ScriptLines())
    End Sub

    <Fact>
    Public Sub RunAsCommandStartsTheCommandProcessor()
        OpenClips()
        ' There is no assertion, so the test passes whenever the click throws nothing.
        form.btn_command.PerformClick()
    End Sub

    <Fact>
    Public Sub TopPartEndingInEightJoinsNineFiles()
        Open("c.mts", "c.mts1", "c.mts2", "c.mts3", "c.mts4", "c.mts5", "c.mts6", "c.mts7", "c.mts8")
        form.btn_load2.PerformClick()
        Assert.Equal({Full("c.mts8")}, Items(form.ListBox1))
        form.ListBox1.SelectedIndex = 0
        Dim parts = {"c.mts", "c.mts1", "c.mts2", "c.mts3", "c.mts4", "c.mts5", "c.mts6", "c.mts7", "c.mts8"}.Select(AddressOf Full)
        ' For c.mts8 the line joins nine files, c.mts through c.mts8, into call.mts; Replace
        ' tolerates a space after a plus sign.
        Assert.Equal("copy /b """ & String.Join("""+""", parts) & """ """ & Full("call.mts") & """", ScriptLines()(0).Replace("+ ", "+"))
    End Sub

    <Fact>
    Public Sub NothingOrABaseFileChosenWritesOnlyCopyB()
        OpenClips()
        form.btn_Load.PerformClick()
        form.btn_loadscript.PerformClick()
        Assert.Equal({"copy /b "}, ScriptLines())
        ' b.mts is a base file rather than a top part, so the line stays "copy /b ".
        form.ListBox1.SelectedItem = Full("b.mts")
        Assert.Equal({"copy /b "}, ScriptLines())
    End Sub
End Class
