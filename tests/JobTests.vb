''' <summary>One test a job of the main form, in the order of ../shared/jobs.md.</summary>
Public Class JobTests

    ' Title folders are named in lower-case hex in a dump: RMGE and RFNE.
    Const Galaxy As String = "524d4745"
    Const Fit As String = "52464e45"

    <Fact>
    Public Sub Start_opens_the_window_with_its_art_and_reads_titles_beside_the_program()
        ' Session's constructor has already shown the form and asserted that no message opened
        ' while it did.
        Using s As New Session(Session.Titles)
            Assert.True(s.Form.Visible)
            Assert.NotNull(s.Control(Of Panel)("Panel1").BackgroundImage)
            Assert.NotNull(s.Control(Of Panel)("Panel2").BackgroundImage)
            Assert.NotNull(s.Form.Icon)
            s.Save("00010000", Galaxy, "banner.bin")
            s.GetSaves()
            ' Each entry is the title ID, " - " and the name from its titles line.
            Assert.Equal({"RMGE01 - Super Mario Galaxy"}, s.Items("listboxSaves"))
        End Using
    End Sub

    <Fact>
    Public Sub Start_without_titles_says_so_and_closes()
        ' With showForm False, the form is shown inside Answer, so the missing-titles message is
        ' caught and closed. The form must then be left hidden.
        Using s As New Session(Nothing, showForm:=False)
            Assert.Contains("missing 'titles.txt'", s.Answer(AddressOf s.Form.Show))
            Assert.False(s.Form.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Dump_folder_dialog_takes_a_dump_and_refuses_a_folder_without_channel_titles()
        Using s As New Session(Session.Titles)
            Dim box = s.Control(Of TextBox)("txtboxNAND")
            ' Giving the dialog the dump confirms it, and Null means that no message followed. The
            ' dump already holds title\00010004, because Session always creates it.
            Assert.Null(s.Click("bntNAND", s.Dump))
            Assert.Equal(s.Dump, box.Text)
            Dim plain = Path.Combine(s.Dump, "title")
            ' The dump's own title folder is one level too deep to hold title\00010004, so it is
            ' refused and the box is emptied.
            Assert.Contains("dosen't appear to contain any save data", s.Click("bntNAND", plain))
            Assert.Equal("", box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Destination_dialog_path_gets_its_separator()
        Using s As New Session(Session.Titles)
            s.Save("00010000", Galaxy, "banner.bin")
            s.ChooseAll()
            s.Click("btnSaves", s.Destination)
            ' The box must hold exactly the folder that the dialog returned. Create then still
            ' places gamesaves directly inside it.
            Assert.Equal(s.Destination, s.Control(Of TextBox)("txtboxSaves").Text)
            s.Click("pbCreate")
            Assert.True(Directory.Exists(Path.Combine(s.Destination, "gamesaves")))
        End Using
    End Sub

    <Fact>
    Public Sub Get_Saves_lists_normal_and_channel_saves_by_title()
        Using s As New Session(Session.Titles)
            ' With no dump path typed, Get Saves only reports and lists nothing.
            Assert.Equal("Please select the path to your NAND dumb", s.Click("pbGetSaves"))
            s.Save("00010000", Galaxy, "banner.bin")
            s.Save("00010004", Fit, "banner.bin")
            ' This folder matches no titles line, so it must be left out of both listings.
            s.Save("00010000", "41424344", "banner.bin")
            s.GetSaves()
            Assert.Equal({"RMGE01 - Super Mario Galaxy"}, s.Items("listboxSaves"))
            ' The list is emptied by hand before switching to channel saves. Get Saves then reads
            ' 00010004 instead of 00010000, so only Wii Fit shows.
            s.Control(Of ListBox)("listboxSaves").Items.Clear()
            s.Control(Of RadioButton)("radChannel").Checked = True
            s.Click("pbGetSaves")
            Assert.Equal({"RFNE01 - Wii Fit"}, s.Items("listboxSaves"))
        End Using
    End Sub

    <Fact>
    Public Sub Moving_saves_between_the_lists_takes_every_selected_one()
        Using s As New Session(Session.Titles)
            s.Save("00010000", Galaxy, "banner.bin")
            ' Wii Fit's folder is placed under 00010000 here, so both title lines match as normal
            ' saves and two entries are listed.
            s.Save("00010000", "52464e45", "banner.bin")
            s.GetSaves()
            Dim listed = s.Items("listboxSaves")
            Assert.Equal(2, listed.Length)
            s.Click("pbSavesSelect")
            s.Click("pbAdd")
            Assert.Empty(s.Items("listboxSaves"))
            ' Moving everything across keeps the entries in their listed order, and moving back
            ' restores them the same way.
            Assert.Equal(listed, s.Items("listboxRestore"))
            s.Click("pbRestoreSelect")
            s.Click("pbRemove")
            Assert.Empty(s.Items("listboxRestore"))
            Assert.Equal(listed, s.Items("listboxSaves"))
        End Using
    End Sub

    <Fact>
    Public Sub Select_All_and_Clear_Selection_work_on_each_list()
        Using s As New Session(Session.Titles)
            Dim saves = s.Control(Of ListBox)("listboxSaves")
            Dim restore = s.Control(Of ListBox)("listboxRestore")
            ' The items are plain strings added directly, with no dump needed. The checks show
            ' that each Select All and Clear button touches only its own list.
            saves.Items.AddRange({"a", "b"})
            restore.Items.AddRange({"c", "d"})
            s.Click("pbSavesSelect")
            Assert.Equal(2, saves.SelectedItems.Count)
            Assert.Empty(restore.SelectedItems)
            s.Click("pbRestoreSelect")
            Assert.Equal(2, restore.SelectedItems.Count)
            s.Click("pbSavesClear")
            Assert.Empty(saves.SelectedItems)
            Assert.Equal(2, restore.SelectedItems.Count)
            s.Click("pbRestoreClear")
            Assert.Empty(restore.SelectedItems)
        End Using
    End Sub

    <Fact>
    Public Sub Create_copies_the_save_with_its_nocopy_files_and_index()
        Using s As New Session(Session.Titles)
            ' Session writes each file's relative path as its content. The content checks
            ' therefore prove which source file landed where, including the one under nocopy.
            s.Save("00010000", Galaxy, "banner.bin", Path.Combine("nocopy", "extra.bin"))
            s.ChooseAll()
            s.Click("btnSaves", s.Destination)
            s.Click("pbCreate")
            ' The copy's folder name is the type followed by the upper-cased title folder.
            Dim target = Path.Combine(s.Destination, "gamesaves", "00010000524D4745")
            Assert.Equal("banner.bin", File.ReadAllText(Path.Combine(target, "banner.bin")))
            ' Replace evens out the separator that the file name was written with on this
            ' platform.
            Assert.Equal("nocopy/extra.bin", File.ReadAllText(Path.Combine(target, "nocopy", "extra.bin")).Replace("\", "/"))
            ' The index lists every copied file with forward slashes, the lower-case folder and
            ' the data\ part kept.
            Assert.Equal({"/title/00010000/524d4745/data/banner.bin", "/title/00010000/524d4745/data/nocopy/extra.bin"},
                         File.ReadAllLines(Path.Combine(target, "index.sgmgx")))
            ' A finished Create empties the restore list and advances the progress bar by one for
            ' the single save.
            Assert.Empty(s.Items("listboxRestore"))
            Assert.Equal(1, s.Control(Of ProgressBar)("ProgressBar1").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Save_options_switch_the_manager_options()
        Using s As New Session(Session.Titles)
            Dim rev113 = s.Control(Of RadioButton)("rad113")
            s.Control(Of RadioButton)("radChannel").Checked = True
            ' Choosing channel saves disables rad113 and checks rad85. Going back to normal saves
            ' enables rad113 again.
            Assert.False(rev113.Enabled)
            Assert.True(s.Control(Of RadioButton)("rad85").Checked)
            s.Control(Of RadioButton)("radNormal").Checked = True
            Assert.True(rev113.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub File_Exit_closes_the_program()
        Using s As New Session(Session.Titles)
            ' The File menu is taken as the first item of the main menu strip, and Help as the
            ' second.
            Dim file = CType(s.Form.MainMenuStrip.Items(0), ToolStripMenuItem)
            file.DropDownItems("ExitToolStripMenuItem").PerformClick()
            ' Exit has to dispose the form, not just hide it.
            Assert.True(s.Form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Help_About_shows_the_about_box()
        Using s As New Session(Session.Titles)
            Dim help = CType(s.Form.MainMenuStrip.Items(1), ToolStripMenuItem)
            ' The about text comes back through Answer, which closes each modal window that the
            ' click opens.
            Assert.StartsWith("NAND Gamesave Restore v1.0", s.Answer(AddressOf help.DropDownItems("AboutToolStripMenuItem").PerformClick))
        End Using
    End Sub

End Class
