''' <summary>The rules under the jobs, related cases grouped.</summary>
Public Class RuleTests
    <Fact>
    Sub SysEx_is_header_then_the_block_then_a_two_byte_xor_checksum_then_the_end_byte()
        Dim block(8191) As Byte
        ' Only the first two and last two bytes are set, so the first data bytes and the checksum
        ' are easy to read off.
        block(0) = &H12 : block(1) = &H34 : block(8190) = &H1 : block(8191) = &H80
        Dim syx = New clsSysEx().CreateIRSysEx(block)
        ' 9 header bytes + 8192 block bytes + 2 checksum bytes + 1 end byte = 8204.
        Assert.Equal(8204, syx.Length)
        ' The first two block bytes follow the nine header bytes, at positions 9 and 10.
        Assert.Equal(New Byte() {&HF0, 0, 0, &H7D, 0, &HA, 0, 0, 0, &H12, &H34}, syx.Take(11))
        ' 16-bit words of the reversed block XORed (&H1234 Xor &H0180), high byte first.
        Assert.Equal(New Byte() {&H1, &H80, &H13, &HB4, &HF7}, syx.Skip(8199))
    End Sub

    <Fact>
    Sub Checksum_is_32_hex_digits_of_the_MD5_or_question_marks_for_a_missing_file()
        Dim dir = NewFolder()
        ' The relative path lands in dir, the current folder.
        File.WriteAllText("a.syx", "abc")
        ' The digest is uppercase hex with no separators.
        Assert.Equal("900150983CD24FB0D6963F7D28E17F72", clsChecksum.GetCheckSum(Path.Combine(dir, "a.syx")))
        ' A missing file gives "???" rather than an error.
        Assert.Equal("???", clsChecksum.GetCheckSum(Path.Combine(dir, "none.syx")))
    End Sub

    <Fact>
    Sub File_search_finds_matching_files_in_every_subfolder()
        Dim dir = NewFolder()
        Directory.CreateDirectory(Path.Combine(dir, "a", "b"))
        ' The .txt file shares a folder with deep.syx, so the pattern, not the folder, keeps it
        ' out.
        For Each name In {"top.syx", "a/b/deep.syx", "a/b/deep.txt"}
            File.WriteAllText(Path.Combine(dir, name), "")
        Next
        ' Results are sorted because the search order is not part of the rule.
        Assert.Equal({"deep.syx", "top.syx"}, clsFileSearch.GetFilesRecursive(dir, "*.syx").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Sub Saved_names_go_to_rows_by_type_and_position_and_bad_lines_are_skipped()
        Dim dir = NewFolder()
        ' Traced: the Amp lines fill positions 0 and 1, "No third row" finds no third amp and is
        ' dropped, the unknown type and the two-field Mic line are skipped, and the last Amp line
        ' starts again at position 0, replacing "First". The origVal "x" matches nothing, so
        ' placement goes by position alone.
        File.WriteAllText("AxeEditMod.csv", "Amp,x,First" & vbCrLf & "Amp,x,Second" & vbCrLf & "Amp,x,No third row" & vbCrLf &
                          "Nope,x,Unknown type" & vbCrLf & "Mic,two fields" & vbCrLf & "Amp,x,Counter restarted" & vbCrLf & vbCrLf)
        Using f = JobTests.OpenSample(dir)
            CallPrivate(f, "ReadSettings", Path.Combine(dir, "AxeEditMod.csv"))
            Assert.Equal("Plexi 100W=Counter restarted|Recto Orange=Second", JobTests.Rows(f.dgAmp))
            ' The malformed Mic line leaves both mics unchanged.
            Assert.Equal("SM57=SM57|U87=U87", JobTests.Rows(f.dgMic))
        End Using
    End Sub

    <Fact>
    Sub Writing_renames_every_type_into_the_opened_CSV_and_leaves_other_lines_alone_unticked()
        Dim dir = NewFolder()
        ' An empty custom CSV exists for the write to fill.
        File.WriteAllText("AxeEditMod-mine.csv", "")
        ' The added Cab line has item0 "1x12 Open", the same as a cab name, and an item1 that only
        ' contains it, so renames are shown to replace whole values.
        Dim sample = JobTests.Sample.Replace("</profile>", "<param effectType=""Cab"" paramID=""2"" item0=""1x12 Open"" item1=""Big 1x12 Open""/></profile>")
        Using f = JobTests.OpenSample(dir, sample)
            ' SettingsFiles points the write at the custom CSV instead of the default one.
            SetPrivate(f, "SettingsFiles", Path.Combine(dir, "AxeEditMod-mine.csv"))
            For Each change In {"Global,Global A,G1", "ToneStack,Blackface,T2", "Cab,1x12 Open,C2", "Mic,U87,M2", "Drive,Tube Screamer,D1"}
                Dim c = change.Split(","c)
                ' Each rename picks its row by type and original name, and index 0 is the only
                ' match.
                f.Names.Select("DevType='" & c(0) & "' AND origVal='" & c(1) & "'")(0)("newVal") = c(2)
            Next
            CallPrivate(f, "WriteProfile")
        End Using
        Assert.Contains("Drive,Tube Screamer,D1", File.ReadAllText("AxeEditMod-mine.csv"))
        ' The default CSV is not created when a custom one is set.
        Assert.False(File.Exists("AxeEditMod.csv"))
        Dim written = File.ReadAllText("a.profile")
        ' Both Cab lines get C2 in place of "1x12 Open", item1 "Big 1x12 Open" is kept, and the
        ' Reverb line keeps its case because Capitalise is left unticked.
        For Each part In {"paramID=""31"" item0=""G1""/>", "item0=""Default"" item1=""T2""/>", "item0=""4x12 Basketweave"" item1=""C2""/>",
                          "item0=""SM57"" item1=""M2""/>", "item0=""D1""/>", "paramID=""2"" item0=""C2"" item1=""Big 1x12 Open""/>", "item0=""small room"" item1=""LARGE fx HALL""/>"}
            Assert.Contains(part, written)
        Next
    End Sub

    <Fact>
    Sub Match_refuses_a_missing_file_and_a_dump_of_another_size()
        Dim dir = NewFolder()
        ' An empty catalogue lets Match reach its file checks.
        File.WriteAllText("IR_FileLib.xml", "<ArrayOfClsIR />")
        ' One byte short of the 262156-byte dump the other tests use.
        File.WriteAllBytes("short.syx", New Byte(262154) {})
        My.Settings.IRPath = dir
        Using f As New frmIRFinder
            f.Show()
            f.txtAxeCabDir.Text = Path.Combine(dir, "none.syx")
            ' A missing path is refused with a message box.
            Assert.Contains("File Does Not Exists!", Run(AddressOf f.btnMatch.PerformClick).Single)
            f.txtAxeCabDir.Text = Path.Combine(dir, "short.syx")
            Assert.EndsWith("Not a valid AxeFX System Dump...?", Run(AddressOf f.btnMatch.PerformClick).Single)
        End Using
        ' Neither refusal writes USER files, so short.syx stays the only .syx in the folder.
        Assert.Equal({"short.syx"}, Directory.GetFiles(dir, "*.syx").Select(Function(p) Path.GetFileName(p)))
    End Sub

    <Fact>
    Sub Search_locations_restore_the_saved_drives_and_save_the_ticked_ones_or_the_folder()
        NewFolder()
        ' This saved value makes "/" the one ticked drive, as the next assertion checks.
        My.Settings.SearchData = "*/|"
        Using s As New frmSearchLoc
            s.Show()
            Dim rows = s.dsDrives.Tables(0).Rows.Cast(Of DataRow)
            ' Select holds a Boolean, and the filter keeps only the ticked drives.
            Assert.Equal({"/"}, rows.Where(Function(r) r("Select")).Select(Function(r) r("Drive")))
            ' With no folder typed, Start saves the ticked drives, which give back the same value.
            s.btnStartScan.PerformClick()
            Assert.Equal("*/|", My.Settings.SearchData)
            s.txtIRDirRoot.Text = "/tmp"
            ' A typed folder replaces the drive list in SearchData.
            s.btnStartScan.PerformClick()
            Assert.Equal("/tmp", My.Settings.SearchData)
        End Using
    End Sub
End Class
