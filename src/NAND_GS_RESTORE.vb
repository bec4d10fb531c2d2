' Lists save folders found in a NAND dump directory, matches each title folder to a name from
' titles.txt, and copies the chosen saves into a gamesaves folder at a chosen destination. The
' form loads titles.txt into arrText on start; pbGetSaves_Click walks the dump's title folders of
' the selected type, and translate turns each folder name from hex into a four-character id that
' it looks up there. Entries move between listboxSaves and listboxRestore. pbCreate_Click then
' calls StrToHex and CreateFolder for each restore entry, in that order, since CreateFolder reads
' the strRestore field that StrToHex sets. Paths and the folder type are shared through fields set
' by the dialogs, text boxes and radio buttons.
Imports System.IO
Imports System.Text

Public Class NAND_GS_RESTORE

    Dim x As Integer = 0
    Dim folders() As String
    Dim folder As String
    Dim File As String
    Dim strGameFolder As String
    Dim newfile1 As String
    Dim newfile2 As String
    Dim strNAND_dir As String
    Dim strSaves_Dir As String
    Dim strHex As String
    ''' <summary>
    ''' Lines of titles.txt, filled once by buildArray on load and searched by translate for every
    ''' title folder.
    ''' </summary>
    Dim arrText As New ArrayList
    Dim arrSelected As New ArrayList
    Dim strID As String
    ''' <summary>
    ''' Shared counter: translate counts long title lines in it, and pbCreate_Click resets it and
    ''' then uses it as its index into listboxRestore.
    ''' </summary>
    Dim intCount As Integer = 0
    Dim aryTextFile() As String
    Dim srtID As String = ""
    ''' <summary>
    ''' Eight hex digits set by StrToHex for the save being restored and read by TitleFolder and
    ''' CreateFolder; it carries no trailing backslash.
    ''' </summary>
    Dim strRestore As String = String.Empty
    ''' <summary>
    ''' Either "00010000" or "00010004", set by the radio buttons and by pbGetSaves_Click; it is the
    ''' folder under the dump's title folder and also the prefix of each saved folder name.
    ''' </summary>
    Dim strSaveFolder As String

    Private Sub NAND_GS_RESTORE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        buildArray()
    End Sub
    Public Sub buildArray()
        'first lets check that the titles.txt file is present

        Dim fi As FileInfo
        fi = New FileInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "titles.txt"))
        If fi.Exists = False Then
            MsgBox("You are missing 'titles.txt'. Is is not possible to continue. Please locate 'titles.txt' and place in the same folder as this application.", MsgBoxStyle.Critical)
            Me.Close()
        Else

            ' Each line is kept whole, empty ones included; translate splits them later.
            Dim objReader As New StreamReader(fi.FullName)
            Dim sLine As String = ""

            Do
                sLine = objReader.ReadLine()
                If Not sLine Is Nothing Then
                    arrText.Add(sLine)
                End If
            Loop Until sLine Is Nothing
            objReader.Close()
        End If
    End Sub

    Public Sub translate(ByVal GameFolder)
        'this just convert the folder to hex
        'then converts that to ascii
        strID = ""
        intCount = 0
        ' Reads the strGameFolder field, not the GameFolder argument. Each pair of hex digits
        ' becomes one character, so "41424344" gives "ABCD"; an odd trailing digit is dropped by
        ' the loop bound.
        For i = 0 To strGameFolder.Length - 2 Step 2
            strID &= Chr(CInt("&H" & strGameFolder.Substring(i, 2)))
        Next
        'search the arraylist of game titles txt files file, fidn matching id
        'then replace the folder name with the matching value
        For Each item In arrText
            ' A line without a comma has no second field, so reading aryTextFile(1) raises an
            ' error and the handler moves on to the next line instead of ending the loop.
            On Error GoTo nextone
            aryTextFile = item.Split(",")
            ' Lines whose first field has four characters or fewer are skipped. Only the first
            ' four characters of a longer id are compared, so several lines sharing those four
            ' characters are all listed.
            If aryTextFile(0).Length > 4 Then
                Dim SearchTerm As String = aryTextFile(0).Remove(4)
                If strID = SearchTerm Then
                    listboxSaves.Items.Add(aryTextFile(0) & " - " & aryTextFile(1).Trim)
                End If
                intCount = intCount + 1
            End If
nextone:
            ' Ends the handling of the error, so that an error in a later line jumps here too.
            On Error GoTo -1
        Next item

    End Sub

    Public Function StrToHex(ByVal str As String) As String
        'converts str to hex value. fisrt we split the string up

        Dim strChar As String
        Dim strHex As String
        Dim I As Integer = 1
        Dim x As Integer = 0
        strRestore = ""
        ' Reads exactly the first four characters of str, such as a listed entry "ABCD01 - Name".
        ' Each becomes two uppercase hex digits, with a one-digit code padded by "0", giving
        ' "41424344".
        Do
            strChar = Mid(str, I, 1)
            strHex = Hex(Asc(strChar))
            If Len(strHex) = 1 Then
                strRestore = strRestore + "0" + strHex
            Else
                strRestore += strHex
            End If
            I = I + 1
            x = x + 1
        Loop While x <= 3
        ' The returned copy has a trailing backslash, but pbCreate_Click relies on strRestore,
        ' which has none.
        Return strRestore.ToUpper & "\"

    End Function

    ''' <summary>
    ''' The save's title folder in the dump, named as the dump names it, which may be in lower case;
    ''' Nothing when the dump has none.
    ''' </summary>
    Private Function TitleFolder() As String
        Dim strTitles As String = strNAND_dir & "\title\" & strSaveFolder
        ' Matches case-blind by uppercasing each folder name, since strRestore is uppercase;
        ' Array.Find returns Nothing when no folder matches.
        Return Array.Find(Directory.GetDirectories(strTitles), Function(f) Path.GetFileName(f).ToUpper = strRestore)
    End Function

    Public Sub CreateFolder()

        Dim objFS As FileStream

        Dim dirData As DirectoryInfo
        Dim dirNoCopy As DirectoryInfo
        Dim dirContent As DirectoryInfo
        Dim folderfiles() As String
        Dim nocopyfiles() As String
        Dim intFile As Integer
        Dim w As BinaryWriter
        Dim asciiEnc As ASCIIEncoding

        intFile = 0
        ' Errors are skipped up to the listing of the dump's files. When the nocopy folder is
        ' absent, GetFiles fails, and its loop is guarded by dirNoCopy.Exists.
        On Error Resume Next
        ' The paths into the dump take its own name for the title folder; without one (or without
        ' the type folder, whose error is skipped) they keep the name StrToHex gives.
        Dim strTitle As String = strNAND_dir & "\title\" & strSaveFolder & "\" & strRestore
        strTitle = If(TitleFolder(), strTitle)
        dirData = New DirectoryInfo(strTitle & "\data")
        dirNoCopy = New DirectoryInfo(strTitle & "\data\nocopy")
        dirContent = New DirectoryInfo(strTitle & "\content")
        Dim newfilepath As String

        objFS = Nothing
        asciiEnc = New ASCIIEncoding()
        ' The target folder name joins the type folder and the hex id with no separator, so
        ' "00010000" and "41424344" give gamesaves\0001000041424344.
        IO.Directory.CreateDirectory(strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore)
        newfilepath = strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore
        folders = IO.Directory.GetDirectories(strNAND_dir & "\title\" & strSaveFolder)
        folderfiles = IO.Directory.GetFiles(strTitle & "\data")
        nocopyfiles = IO.Directory.GetFiles(strTitle & "\data\nocopy")
        ' From here on an error, such as a failed copy or a target folder that could not be made
        ' (the index file then fails to open), stops this save and is reported.
        On Error GoTo failed

        'create the index file
        objFS = New FileStream(strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\" & "index.sgmgx", FileMode.OpenOrCreate, FileAccess.Write)
        w = New BinaryWriter(objFS)

        If dirData.Exists = True Then
            intFile = 0
            For Each filepath In folderfiles
                Dim filename As String = filepath
                ' The 30 characters are "\title\" (7), the eight-digit type folder and a backslash
                ' (9), the eight-digit title folder (8) and "\data\" (6), leaving just the file
                ' name; this relies on both folder names having eight characters.
                filename = filename.Remove(0, strNAND_dir.Length + 30)
                ' A file already at the target is neither copied nor listed in the index.
                If IO.File.Exists(newfilepath & "\" & filename) = False Then
                    IO.File.Copy(filepath, strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\" & filename)
                    If rad113.Checked = True Then
                        ' Index lines are ASCII paths relative to the dump root, with forward
                        ' slashes and a line feed, e.g. "/title/00010000/41424344/data/x.bin".
                        w.Write(asciiEnc.GetBytes(folderfiles(intFile).Remove(0, strNAND_dir.Length).Replace("\", "/") & vbLf))

                    End If
                    intFile = intFile + 1

                End If


            Next

        End If

        If dirNoCopy.Exists = True Then
            intFile = 0
            For Each filepath In nocopyfiles
                Dim filename As String = filepath
                ' 37 is the 30 used for the data folder plus "nocopy\" (7).
                filename = filename.Remove(0, strNAND_dir.Length + 37)
                If IO.File.Exists(newfilepath & "\nocopy\" & filename) = False Then
                    ' The nocopy folder is made only when there is a file to copy into it.
                    IO.Directory.CreateDirectory(strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\nocopy")
                    IO.File.Copy(filepath, strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\nocopy\" & filename)
                    If rad113.Checked = True Then
                        w.Write(asciiEnc.GetBytes(nocopyfiles(intFile).Remove(0, strNAND_dir.Length).Replace("\", "/") & vbLf))
                    End If
                    intFile = intFile + 1
                End If
            Next

        End If

        objFS.Close()
        ' The index is written while copying either way, but it is kept only when rad113 is
        ' checked.
        If IO.File.Exists(strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\" & "index.sgmgx") And rad113.Checked = False Then
            IO.File.Delete(strSaves_Dir & "gamesaves\" & strSaveFolder & strRestore & "\" & "index.sgmgx")
        End If

        Exit Sub
failed:
        If objFS IsNot Nothing Then objFS.Close()
        MsgBox("Could not restore '" & strSaveFolder & strRestore & "': " & Err.Description, MsgBoxStyle.Critical)


    End Sub

    Public Sub asciiFile()


    End Sub
    Private Sub pbCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCreate.Click
        'begin process of restoring files

        Dim gamesavesFolder As DirectoryInfo

        ' Built before the empty check, but only used once strSaves_Dir is known to be set.
        gamesavesFolder = New DirectoryInfo(strSaves_Dir & "gamesaves")
        If strSaves_Dir = "" Then
            MsgBox("Please select a destination", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A run creates the gamesaves folder, so a later run needs a new destination rather than
        ' adding to that one.
        If gamesavesFolder.Exists Then
            MsgBox("'gamesaves' Folder already exists. Please select a different location", MsgBoxStyle.Information)
            Exit Sub
        End If

        intCount = 0
        ProgressBar1.Maximum = listboxRestore.Items.Count()
        ProgressBar1.Step = 1
        ProgressBar1.Value = 0
        For Each item In listboxRestore.Items
            ' Sets strRestore from the entry's first four characters; CreateFolder must follow it
            ' because it reads that field.
            StrToHex(CStr(listboxRestore.Items.Item(intCount)))
            CreateFolder()
            intCount = intCount + 1
            ProgressBar1.PerformStep()
        Next item

        Dim iCount, i As Integer
        iCount = listboxRestore.Items.Count
        ' Removing item 0 once per original count empties the list whatever its size.
        For i = 1 To iCount
            listboxRestore.Items.Remove(listboxRestore.Items.Item(0))
        Next i

    End Sub

    Public Sub bntNAND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntNAND.Click


        Dim objFolder As System.IO.DirectoryInfo
        Dim fdg As New FolderBrowserDialog
        fdg.Description = "Select the Folder"
        fdg.ShowNewFolderButton = False
        Dim DlgResult As System.Windows.Forms.DialogResult

        DlgResult = fdg.ShowDialog

        If DlgResult = Windows.Forms.DialogResult.OK Then
            ' Setting the text raises txtboxNAND_TextChanged, which also stores the path in
            ' strNAND_dir.
            txtboxNAND.Text = fdg.SelectedPath
            strNAND_dir = txtboxNAND.Text
        End If

        'check for valid titles\id folder present
        objFolder = New DirectoryInfo(strNAND_dir & "\title\00010004")
        If objFolder.Exists = False Then
            MsgBox("The selected folder dosen't appear to contain any save data", MsgBoxStyle.Information)
            strNAND_dir = ""
            txtboxNAND.Text = ""
        End If

    End Sub

    Public Sub btnSaves_Click(sender As System.Object, e As System.EventArgs) Handles btnSaves.Click
        Dim strLast_Char As String
        Dim DlgResult As System.Windows.Forms.DialogResult
        Dim folderdialog As New FolderBrowserDialog
        folderdialog.Description = "Select the Folder"
        folderdialog.ShowNewFolderButton = False


        DlgResult = folderdialog.ShowDialog

        If DlgResult = Windows.Forms.DialogResult.OK Then
            ' Setting the text raises txtboxSaves_TextChanged, which stores the bare path first;
            ' the lines below then replace it with one that ends in a backslash.
            txtboxSaves.Text = folderdialog.SelectedPath
            ' Removing all but the last character leaves only that character. "D:\Out" gives "t"
            ' and gets a backslash appended, while a drive root such as "D:\" is kept as it is.
            strLast_Char = txtboxSaves.Text.Remove(0, txtboxSaves.Text.Length - 1)
            If strLast_Char = "\" Then
                strSaves_Dir = txtboxSaves.Text
            Else
                strSaves_Dir = txtboxSaves.Text & "\"
            End If
        End If

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("NAND Gamesave Restore v1.0" & vbCrLf &
                "by Solvabex at PelreDex.com" & vbCrLf & vbCrLf &
                "Thanks to: WiiTDB.com for the game ID list" & vbCrLf &
                "and to Sam_Tinker for his manager" & vbCrLf & vbCrLf &
                "Vist www.pelredex.com for support!", MsgBoxStyle.Information)
    End Sub

    Private Sub pbGetSaves_Click(sender As System.Object, e As System.EventArgs) Handles pbGetSaves.Click
        ProgressBar1.Value = 0
        If strNAND_dir = "" Then
            MsgBox("Please select the path to your NAND dumb", MsgBoxStyle.Information)
            Exit Sub
        Else
            If radNormal.Checked = True Then
                strSaveFolder = "00010000"
            Else
                strSaveFolder = "00010004"
            End If

            ' Scanning happens only while both lists are empty, so a second click adds no
            ' duplicates; changing the type afterwards lists nothing new until both lists are
            ' emptied.
            If listboxSaves.Items.Count = 0 And listboxRestore.Items.Count = 0 Then
                'lets datamine for folders, probable folders will be might be folder names? (numbers, 484142XX)rev113+
                folders = IO.Directory.GetDirectories(strNAND_dir & "\title\" & strSaveFolder)
                listboxSaves.ClearSelected()
                For Each folder In folders
                    ProgressBar1.Step = 1
                    ProgressBar1.Maximum = folders.Length
                    ' The 16 characters are "\title\" (7), the eight-digit type folder (8) and a
                    ' backslash (1), which leaves the title folder name, uppercased before
                    ' translate parses it as hex.
                    strGameFolder = folder.ToUpper().Remove(0, strNAND_dir.Length + 16)
                    ' translate reads strGameFolder, set just above, rather than its argument.
                    translate(strGameFolder)
                    ProgressBar1.PerformStep()
                Next
            End If
        End If
    End Sub

    Private Sub pbAdd_Click(sender As System.Object, e As System.EventArgs) Handles pbAdd.Click
        Dim item
        For Each item In listboxSaves.SelectedItems
            listboxRestore.Items.Add(item)
            ' Entries already in the restore list stay there; only their selection is cleared.
            Do While listboxRestore.SelectedItems.Count <> 0
                listboxRestore.SetSelected(listboxRestore.SelectedIndices(listboxRestore.SelectedIndices.Count - 1), False)
            Loop
        Next item
        ' Selected items cannot be removed during the For Each above, so they are removed from
        ' the last one back, which leaves the others selected, until none remain.
        Do While listboxSaves.SelectedItems.Count <> 0
            listboxSaves.Items.RemoveAt(listboxSaves.SelectedIndices(listboxSaves.SelectedIndices.Count - 1))
        Loop

    End Sub

    Private Sub pbRemove_Click(sender As System.Object, e As System.EventArgs) Handles pbRemove.Click
        Dim item
        For Each item In listboxRestore.SelectedItems
            listboxSaves.Items.Add(item)
        Next item
        Do While listboxRestore.SelectedItems.Count <> 0
            ' Removing from the last selected index back keeps the lower indices valid while the
            ' loop runs.
            listboxRestore.Items.RemoveAt(listboxRestore.SelectedIndices(listboxRestore.SelectedIndices.Count - 1))
        Loop
    End Sub

    Private Sub pbSavesSelect_Click(sender As System.Object, e As System.EventArgs) Handles pbSavesSelect.Click
        Dim intCount As Integer
        For intCount = 0 To listboxSaves.Items.Count - 1
            listboxSaves.SetSelected(intCount, True)
        Next
    End Sub

    Private Sub pbRestoreSelect_Click(sender As System.Object, e As System.EventArgs) Handles pbRestoreSelect.Click
        Dim intCount As Integer
        For intCount = 0 To listboxRestore.Items.Count - 1
            listboxRestore.SetSelected(intCount, True)
        Next
    End Sub

    Private Sub pbSavesClear_Click(sender As System.Object, e As System.EventArgs) Handles pbSavesClear.Click
        listboxSaves.ClearSelected()
    End Sub

    Private Sub pbRestoreClear_Click(sender As System.Object, e As System.EventArgs) Handles pbRestoreClear.Click
        listboxRestore.ClearSelected()
    End Sub

    Private Sub txtboxNAND_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtboxNAND.TextChanged
        ' A path typed here takes effect without the title\00010004 check that bntNAND_Click
        ' makes.
        strNAND_dir = txtboxNAND.Text
    End Sub

    Private Sub txtboxSaves_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtboxSaves.TextChanged
        ' A typed path is stored without the trailing backslash that btnSaves_Click adds.
        strSaves_Dir = txtboxSaves.Text
    End Sub

    Private Sub Panel2_Click(sender As System.Object, e As System.EventArgs) Handles Panel2.Click
        System.Diagnostics.Process.Start("http://www.pelredex.com/showthread.php/3171-NAND-Gamesave-Restore?p=22756#post22756")
    End Sub

    Private Sub radNormal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radNormal.CheckedChanged
        strSaveFolder = "00010000"
        rad113.Enabled = True

    End Sub

    Private Sub radChannel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radChannel.CheckedChanged
        strSaveFolder = "00010004"
        ' For the channel type, rad113 is unchecked and disabled and rad85 is checked, so
        ' CreateFolder deletes the index file for every save.
        rad113.Enabled = False
        rad113.Checked = False
        rad85.Checked = True
    End Sub
End Class
