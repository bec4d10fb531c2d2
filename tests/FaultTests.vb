''' <summary>Faults in the rules that the jobs rest on.</summary>
Public Class FaultTests

    <Fact>
    Public Sub Get_Saves_reads_every_title_line_past_blank_and_malformed_ones()
        ' Among the title lines, only "RMGE01,Super Mario Galaxy" and "RSBE01,Super Smash Bros.
        ' Brawl" have a name after the comma. The blank line and the comma-less "RMG", "RSBE02"
        ' and "RSBE03" must not stop the listing.
        Dim titles = String.Join(vbLf, "RMGE01,Super Mario Galaxy", "", "RMG", "RSBE02", "RSBE03", "RSBE01,Super Smash Bros. Brawl")
        Using s As New Session(titles)
            s.Save("00010000", "524d4745", "banner.bin")
            s.Save("00010000", "52534245", "banner.bin")
            s.GetSaves()
            ' Both save folders are listed, but the test sorts the list first, so it does not
            ' depend on the order in which the dump's folders are read.
            Assert.Equal({"RMGE01 - Super Mario Galaxy", "RSBE01 - Super Smash Bros. Brawl"}, s.Items("listboxSaves").OrderBy(Function(i) i))
        End Using
    End Sub

    <Fact>
    Public Sub Create_of_channel_saves_writes_no_index_and_takes_upper_case_folders()
        Using s As New Session(Session.Titles)
            ' This channel save sits under 00010004 with an upper-case folder name. It must still
            ' be found and copied to 0001000452464E45.
            s.Save("00010004", "52464E45", "banner.bin")
            s.Control(Of RadioButton)("radChannel").Checked = True
            s.ChooseAll()
            s.Click("btnSaves", s.Destination)
            s.Click("pbCreate")
            Dim target = Path.Combine(s.Destination, "gamesaves", "0001000452464E45")
            ' Only banner.bin appears here, which proves that no index.sgmgx was written for a
            ' channel save.
            Assert.Equal({"banner.bin"}, Directory.GetFiles(target).Select(AddressOf Path.GetFileName))
        End Using
    End Sub

    <Fact>
    Public Sub Create_refuses_without_destination_and_over_an_existing_gamesaves_and_reports_a_failed_write()
        Using s As New Session(Session.Titles)
            s.Save("00010000", "524d4745", "banner.bin")
            s.ChooseAll()
            ' The restore list is filled but txtboxSaves is still empty. Click returns the text of
            ' the message that Create shows.
            Assert.Equal("Please select a destination", s.Click("pbCreate"))
            s.Click("btnSaves", s.Destination)
            Dim gamesaves = Directory.CreateDirectory(Path.Combine(s.Destination, "gamesaves"))
            Assert.StartsWith("'gamesaves' Folder already exists", s.Click("pbCreate"))
            ' The refusal must leave the existing gamesaves folder empty and keep the one chosen
            ' save in the restore list.
            Assert.Empty(gamesaves.GetFileSystemInfos())
            Assert.Single(s.Items("listboxRestore"))
            Dim notFolder = Path.Combine(s.Destination, "file")
            File.WriteAllText(notFolder, "")
            ' The destination now ends in a plain file plus a separator, so nothing can be created
            ' beneath it. The failure names the upper-cased key built from "524d4745".
            s.Control(Of TextBox)("txtboxSaves").Text = notFolder & Path.DirectorySeparatorChar
            Assert.StartsWith("Could not restore '00010000524D4745'", s.Click("pbCreate"))
        End Using
    End Sub

End Class
