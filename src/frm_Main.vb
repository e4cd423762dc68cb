Imports System.IO


Public Class frm_Main
    ''' <summary>
    ''' Holds the first field read from path.txt; it only seeds txt_loadpath, and the listing
    ''' handlers read the text box, so a typed-over folder takes effect without touching this field.
    ''' </summary>
    Public TV_path As String


    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' File number 1 is opened and closed within this handler, so it is free again afterwards;
        ' if path.txt is missing, FileOpen throws and the form does not finish loading.
        FileOpen(1, System.Windows.Forms.Application.StartupPath & "\path.txt", OpenMode.Input)
        Input(1, TV_path)
        FileClose(1)
        txt_loadpath.Text = TV_path
        ' Selects the second pattern in cbo_file; the combo must hold at least two items or this
        ' line throws.
        cbo_file.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Refills ListBox1 and ListBox3 in step, so the same index in both names the same file;
    ''' GetFiles throws if the folder text is empty or does not exist.
    ''' </summary>
    Private Sub btn_Load_Click(sender As Object, e As EventArgs) Handles btn_Load.Click

        ListBox1.Items.Clear()
        ListBox3.Items.Clear()

        Dim fileNames As String() = IO.Directory.GetFiles(txt_loadpath.Text, cbo_file.Text)

        For Each fileName As String In fileNames
            ListBox1.Items.Add(fileName)
            Dim fname As String
            fname = Path.GetFileNameWithoutExtension(fileName)
            ListBox3.Items.Add(fname)
        Next
    End Sub
    ''' <summary>
    ''' Builds a single join command for the selected ListBox1 entry, which is expected to be the
    ''' highest-numbered part of a clip.
    ''' </summary>
    Private Sub btn_loadscript_Click(sender As Object, e As EventArgs) Handles btn_loadscript.Click
        Dim scriptLine As String = ""
        rtb_script.Clear()
        Dim Save_ListBox1 As String = ""
        Dim Save_1 As String = ""
        Dim Save_2 As String = ""
        Dim Save_3 As String = ""
        Dim Save_4 As String = ""
        Dim Save_5 As String = ""
        Dim Save_6 As String = ""
        Dim Save_7 As String = ""
        Dim Save_8 As String = ""
        Dim Save_9 As String
        Dim Save_all As String = ""
        Dim Save_out As String = ""


        Dim lastChar As Char

        If ListBox1.SelectedItems.Count > 0 Then

            Save_ListBox1 = ListBox1.GetItemText(ListBox1.SelectedItem)
            ' With no selection, lastChar keeps its default Chr(0), so no branch below matches:
            ' the script stays "copy /b " and txt_run is set to an empty string.
            lastChar = Save_ListBox1.Chars(Save_ListBox1.Length - 1)

            ' Dropping the last character gives the first part's path; for "D:\v\X.mts3", Save_1
            ' is "D:\v\X.mts" and Save_2 to Save_4 are "D:\v\X.mts1" to "D:\v\X.mts3".
            Save_1 = Save_ListBox1.Substring(0, Save_ListBox1.Length - 1)
            Save_2 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "1")
            Save_3 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "2")
            Save_4 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "3")
            Save_5 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "4")
            Save_6 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "5")
            Save_7 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "6")
            Save_8 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "7")
            Save_9 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "8")

            ' Removing five characters strips ".mts" plus the digit, so "D:\v\X.mts3" gives the
            ' output "D:\v\Xall.mts"; paths shorter than five characters throw here.
            Save_all = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 5) + "all.mts")

            ' The backup command copies the first part to the same path plus ".bak", overwriting
            ' without a prompt (/y).
            Save_out = "copy """ + Save_1 + """ """ + Save_1 + ".bak"" /y"


        End If


        ' A last digit N joins N+1 files in order with binary copy. Any other last character, such
        ' as the first part's "s" or a 9, keeps the bare "copy /b " text. From digit 4 on, the
        ' joins contain "+ " with a space before the next quote.
        scriptLine = "copy /b "
        If lastChar = "1" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """ """ + Save_all + """"
        If lastChar = "2" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """ """ + Save_all + """"
        If lastChar = "3" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """ """ + Save_all + """"
        If lastChar = "4" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """ """ + Save_all + """"
        If lastChar = "5" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """ """ + Save_all + """"
        If lastChar = "6" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """ """ + Save_all + """"
        If lastChar = "7" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """+ """ + Save_8 + """ """ + Save_all + """"
        If lastChar = "8" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """+ """ + Save_8 + """+ """ + Save_9 + """ """ + Save_all + """"


        rtb_script.AppendText(scriptLine)
        rtb_script.AppendText(vbCrLf)
        txt_run.Text = Save_out
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Regenerates the single-clip script whenever the selection changes, so the Load Script
        ' button is not needed after clicking an entry.
        btn_loadscript_Click(sender, e)
    End Sub

    Private Sub Btn_copy_Click(sender As Object, e As EventArgs) Handles Btn_copy.Click
        ' Focus lets the selection highlight show; the text is only selected here, and nothing is
        ' put on the clipboard.
        rtb_script.Focus()
        rtb_script.Select(0, rtb_script.TextLength)
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub btn_command_Click(sender As Object, e As EventArgs) Handles btn_command.Click
        ' With permanent True, cmd.exe gets /K, so the window running "dir /W" stays open for the
        ' user to read.
        RunCMDCom("dir", "/W", True)
    End Sub
    ''' <summary>
    ''' Runs a command through cmd.exe; for ("dir", "/W", True) the argument string becomes " /K dir
    ''' /W", and False gives /C so the window closes when the command ends.
    ''' </summary>
    Sub RunCMDCom(ByVal command As String, ByVal arguments As String, ByVal permanent As Boolean)
        Dim p As Process = New Process()
        Dim pi As ProcessStartInfo = New ProcessStartInfo()
        pi.Arguments = " " + If(permanent = True, "/K", "/C") + " " + command + " " + arguments
        pi.FileName = "cmd.exe"
        p.StartInfo = pi
        p.Start()
        ' Dispose only releases this object's handle; it does not wait for or end the started cmd
        ' window.
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces rtb_script with one list entry per line; each list item is read as a String.
    ''' </summary>
    Private Sub btn_filetotxt_Click(sender As Object, e As EventArgs) Handles btn_filetotxt.Click
        Dim Val1 As String
        rtb_script.Clear()
        ' Unchecked lists full paths from ListBox1; checked lists ListBox3 names, where every part
        ' of one clip shows the same name.
        If ckb_ext.Checked = False Then
            For Each Val1 In ListBox1.Items
                rtb_script.AppendText(Val1)
                rtb_script.AppendText(vbCrLf)
            Next

        Else

            Dim Val2 As String
            For Each Val2 In ListBox3.Items
                rtb_script.AppendText(Val2)
                rtb_script.AppendText(vbCrLf)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Lists the folder like btn_Load, then cuts ListBox1 down to the highest-numbered part of each
    ''' clip so btn_loadallscript makes one line per clip.
    ''' </summary>
    Private Sub btn_load2_Click(sender As Object, e As EventArgs) Handles btn_load2.Click
        ListBox1.Items.Clear()
        ListBox3.Items.Clear()

        Dim fileNames As String() = IO.Directory.GetFiles(txt_loadpath.Text, cbo_file.Text)


        For Each fileName As String In fileNames
            ListBox1.Items.Add(fileName)
            Dim fname As String
            fname = Path.GetFileNameWithoutExtension(fileName)
            ListBox3.Items.Add(fname)
        Next
        Dim Save_ListBox1 As String = ""
        Save_ListBox1 = ""
        Dim Save_1 As String = ""
        Dim Save_2 As String = ""
        Dim Save_3 As String = ""
        Dim Save_4 As String = ""
        Dim Save_5 As String = ""
        Dim Save_6 As String = ""
        Dim Save_7 As String = ""
        Dim Save_8 As String = ""
        Dim Save_all As String = ""
        Dim Save_out As String = ""

        If ListBox1.SelectedItems.Count > 0 Then

            Save_ListBox1 = ListBox1.GetItemText(ListBox1.SelectedItem)
            Dim lastChar = Save_ListBox1.Chars(Save_ListBox1.Length - 1)

            Save_1 = Save_ListBox1.Substring(0, Save_ListBox1.Length - 1)
            Save_2 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "1")
            Save_3 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "2")
            Save_4 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "3")
            Save_5 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "4")
            Save_6 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "5")
            Save_7 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "6")
            Save_8 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "7")

            Save_all = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 5) + "all.mts")

            Save_out = "copy " + Save_1 + " " + Save_1 + ".bak /y"

        End If
        ' Drops every path ending in "s", for example the first part "X.mts". The loop runs
        ' backwards so that RemoveAt does not shift items not yet visited.
        For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1
            Save_ListBox1 = ListBox1.GetItemText(ListBox1.Items(i))
            Dim lastChar = Save_ListBox1.Chars(Save_ListBox1.Length - 1)
            ' Overwritten on each pass, so after the loop it shows the last character of the item
            ' at index 0.
            TextBox1.Text = lastChar

            If lastChar = "s" Then
                ListBox1.Items.RemoveAt(i)


            End If
        Next


        ' Each numbered part N adds the names of parts N-1 down to 1 to ListBox2. For X.mts1 to
        ' X.mts3, item "3" adds X.mts2 and X.mts1, item "2" adds X.mts1, and item "1" adds
        ' nothing. ListBox2 is not cleared in this handler, so its entries build up over repeated
        ' clicks.
        For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1

            Save_ListBox1 = ListBox1.GetItemText(ListBox1.Items(i))
            Dim lastChar = Save_ListBox1.Chars(Save_ListBox1.Length - 1)

            Save_1 = ListBox1.GetItemText(ListBox1.Items(i))

            Save_1 = Save_1.Substring(0, Save_1.Length - 1)

            If lastChar = "8" Then
                ListBox2.Items.Add(Save_1 + "7")
                ListBox2.Items.Add(Save_1 + "6")
                ListBox2.Items.Add(Save_1 + "5")
                ListBox2.Items.Add(Save_1 + "4")
                ListBox2.Items.Add(Save_1 + "3")
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")

            End If
            If lastChar = "7" Then
                ListBox2.Items.Add(Save_1 + "6")
                ListBox2.Items.Add(Save_1 + "5")
                ListBox2.Items.Add(Save_1 + "4")
                ListBox2.Items.Add(Save_1 + "3")
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")
            End If

            If lastChar = "6" Then
                ListBox2.Items.Add(Save_1 + "5")
                ListBox2.Items.Add(Save_1 + "4")
                ListBox2.Items.Add(Save_1 + "3")
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")
            End If


            If lastChar = "5" Then
                ListBox2.Items.Add(Save_1 + "4")
                ListBox2.Items.Add(Save_1 + "3")
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")
            End If

            If lastChar = "4" Then
                ListBox2.Items.Add(Save_1 + "3")
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")
            End If

            If lastChar = "3" Then
                ListBox2.Items.Add(Save_1 + "2")
                ListBox2.Items.Add(Save_1 + "1")

            End If
            If lastChar = "2" Then
                ListBox2.Items.Add(Save_1 + "1")
            End If
        Next

        ' Removes from ListBox1 every path that equals a ListBox2 entry, leaving only X.mts3 in
        ' the example above. ListBox3 is not filtered, so its indexes no longer match ListBox1
        ' after this.
        For i As Integer = ListBox2.Items.Count - 1 To 0 Step -1
            Save_ListBox1 = ListBox2.GetItemText(ListBox2.Items(i))
            TextBox1.Text = Save_ListBox1

            For j As Integer = ListBox1.Items.Count - 1 To 0 Step -1
                Dim l = ListBox1.GetItemText(ListBox1.Items(j))
                If l = Save_ListBox1 Then ListBox1.Items.RemoveAt(j)
            Next
        Next


    End Sub

    ''' <summary>
    ''' Writes one join command per ListBox1 entry into rtb_script, applying the same path rules as
    ''' btn_loadscript_Click to every item.
    ''' </summary>
    Private Sub btn_loadallscript_Click(sender As Object, e As EventArgs) Handles btn_loadallscript.Click
        Dim scriptLine As String = ""
        rtb_script.Clear()
        Dim Save_ListBox1 As String = ""
        Dim Save_1 As String = ""
        Dim Save_2 As String = ""
        Dim Save_3 As String = ""
        Dim Save_4 As String = ""
        Dim Save_5 As String = ""
        Dim Save_6 As String = ""
        Dim Save_7 As String = ""
        Dim Save_8 As String = ""
        Dim Save_9 As String
        Dim Save_all As String = ""
        Dim Save_out As String = ""


        Dim lastChar As Char


        ' Walks from the last item to the first, so the script lines come out in reverse list
        ' order, and txt_run ends up with the backup command for the item at index 0.
        For i As Integer = ListBox1.Items.Count - 1 To 0 Step -1


            Save_ListBox1 = ListBox1.GetItemText(ListBox1.Items(i))
            lastChar = Save_ListBox1.Chars(Save_ListBox1.Length - 1)

            Save_1 = Save_ListBox1.Substring(0, Save_ListBox1.Length - 1)
            Save_2 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "1")
            Save_3 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "2")
            Save_4 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "3")
            Save_5 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "4")
            Save_6 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "5")
            Save_7 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "6")
            Save_8 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "7")
            Save_9 = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 1) + "8")

            Save_all = (Save_ListBox1.Substring(0, Save_ListBox1.Length - 5) + "all.mts")

            Save_out = "copy """ + Save_1 + """ """ + Save_1 + ".bak"" /y"

            ' An item whose last character is not 1 to 8, such as an unfiltered first part, still
            ' adds a bare "copy /b " line, because the reset happens on every pass.
            scriptLine = "copy /b "
            If lastChar = "1" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """ """ + Save_all + """"
            If lastChar = "2" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """ """ + Save_all + """"
            If lastChar = "3" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """ """ + Save_all + """"
            If lastChar = "4" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """ """ + Save_all + """"
            If lastChar = "5" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """ """ + Save_all + """"
            If lastChar = "6" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """ """ + Save_all + """"
            If lastChar = "7" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """+ """ + Save_8 + """ """ + Save_all + """"
            If lastChar = "8" Then scriptLine = "copy /b """ + Save_1 + """+""" + Save_2 + """+""" + Save_3 + """+""" + Save_4 + """+ """ + Save_5 + """+ """ + Save_6 + """+ """ + Save_7 + """+ """ + Save_8 + """+ """ + Save_9 + """ """ + Save_all + """"


            rtb_script.AppendText(scriptLine)
            rtb_script.AppendText(vbCrLf)
            txt_run.Text = Save_out
        Next
    End Sub
End Class
