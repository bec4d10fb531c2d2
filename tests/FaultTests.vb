''' <summary>Faults in the rules that the jobs rest on.</summary>
Public Class FaultTests

    <Fact>
    Public Sub Get_Saves_reads_every_title_line_past_blank_and_malformed_ones()
        Dim titles = String.Join(vbLf, "RMGE01,Super Mario Galaxy", "", "RMG", "RSBE02", "RSBE03", "RSBE01,Super Smash Bros. Brawl")
        Using s As New Session(titles)
            s.Save("00010000", "524d4745", "banner.bin")
            s.Save("00010000", "52534245", "banner.bin")
            s.Control(Of TextBox)("txtboxNAND").Text = s.Dump
            s.Click("pbGetSaves")
            Assert.Equal({"RMGE01 - Super Mario Galaxy", "RSBE01 - Super Smash Bros. Brawl"}, s.Items("listboxSaves").OrderBy(Function(i) i))
        End Using
    End Sub

End Class
