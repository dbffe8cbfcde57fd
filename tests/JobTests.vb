Imports System.Collections.ObjectModel

''' <summary>One test for each job in JOBS.md, through the forms as the program joins them.</summary>
Public Class JobTests
    ''' <summary>
    ''' Seven param lines, each feeding one grid by effect type and paramID, as the open-profile
    ''' test asserts: Amp 0 goes to dgAmp, Amp 31 to dgGlobal, Amp 34 to dgToneStack, Cab 0 to
    ''' dgCab, Cab 1 to dgMic and Drive 0 to dgDrive. The Reverb line has no grid, and its
    ''' mixed-case names show what the capitalise option does to lines that are not renamed.
    ''' </summary>
    Friend Const Sample As String = "<profile><param effectType=""Amp"" paramID=""0"" item0=""Plexi 100W"" item1=""Recto Orange""/>" & vbCrLf &
        "<param effectType=""Amp"" paramID=""31"" item0=""Global A""/>" & vbCrLf &
        "<param effectType=""Amp"" paramID=""34"" item0=""Default"" item1=""Blackface""/>" & vbCrLf &
        "<param effectType=""Cab"" paramID=""0"" item0=""4x12 Basketweave"" item1=""1x12 Open""/>" & vbCrLf &
        "<param effectType=""Cab"" paramID=""1"" item0=""SM57"" item1=""U87""/>" & vbCrLf &
        "<param effectType=""Drive"" paramID=""0"" item0=""Tube Screamer""/>" & vbCrLf &
        "<param effectType=""Reverb"" paramID=""0"" item0=""small room"" item1=""LARGE fx HALL""/>" & vbCrLf & "</profile>"

    ''' <summary>The rows of a grid as origVal=newVal, joined with "|".</summary>
    Friend Shared Function Rows(ByVal grid As DataGridView) As String
        ' Cell 0 is skipped, and an empty cell joins as an empty string, so a row with no new name
        ' reads as "orig=".
        Return String.Join("|", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & "=" & r.Cells(2).Value))
    End Function

    ''' <summary>Opens the sample profile with the Open Profile button and its file dialog.</summary>
    Friend Shared Function OpenSample(ByVal dir As String, Optional ByVal text As String = Sample) As frmAxeEditTE
        ' The profile goes into the test's own folder, so its backup and the CSV the form writes
        ' land there too, where the assertions look for them.
        Dim profile = Path.Combine(dir, "a.profile")
        File.WriteAllText(profile, text)
        Dim f As New frmAxeEditTE
        f.Show()
        ' The file dialog opens modally inside PerformClick, so Run's timer answers it by typing
        ' the path. The form is returned still shown, and the caller disposes it.
        Run(AddressOf f.btnOpenProfile.PerformClick, ChooseFile(profile))
        Return f
    End Function

    <Fact>
    Sub Start_and_menu_open_each_tool_again_after_it_was_closed_and_Quit_ends()
        NewFolder()
        Dim app As New My.MyApplication
        ' OnCreateMainForm builds the startup form as the application framework would, without
        ' running the application.
        CallPrivate(app, "OnCreateMainForm")
        ' MainForm is read through the non-public instance flags in Hidden.
        Dim menu As frmMenu = app.GetType.GetProperty("MainForm", Hidden).GetValue(app)
        menu.Show()
        For Each pair In {Tuple.Create(menu.btnTextChanger, GetType(frmAxeEditTE)), Tuple.Create(menu.btnIRFinder, GetType(frmIRFinder))}
            pair.Item1.PerformClick()
            ' Single fails if the tool is missing or open twice, so each click must give exactly
            ' one instance.
            Dim first = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType Is pair.Item2)
            Assert.True(first.Visible)
            first.Close()
            pair.Item1.PerformClick()
            ' After Close, a second click must give a visible form again, and Single also proves
            ' the closed instance has left OpenForms.
            Assert.True(Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType Is pair.Item2).Visible)
        Next
        menu.btnQuit.PerformClick()
        ' Quit must dispose the menu, not just hide it.
        Assert.True(menu.IsDisposed)
        ' The application framework ends the program once its main form has closed; here the tools are closed by hand.
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    <Fact>
    Sub Open_profile_backs_it_up_and_fills_the_six_grids()
        Dim dir = NewFolder()
        Using f = OpenSample(dir)
            ' The backup takes the profile's name plus ".BackUp" and holds exactly the text that
            ' was opened.
            Assert.Equal(Sample, File.ReadAllText(Path.Combine(dir, "a.profile.BackUp")))
            ' Every new name starts equal to its original, so each row reads "x=x" before any
            ' edit.
            Assert.Equal("Plexi 100W=Plexi 100W|Recto Orange=Recto Orange", Rows(f.dgAmp))
            Assert.Equal("Global A=Global A", Rows(f.dgGlobal))
            Assert.Equal("Default=Default|Blackface=Blackface", Rows(f.dgToneStack))
            Assert.Equal("4x12 Basketweave=4x12 Basketweave|1x12 Open=1x12 Open", Rows(f.dgCab))
            Assert.Equal("SM57=SM57|U87=U87", Rows(f.dgMic))
            Assert.Equal("Tube Screamer=Tube Screamer", Rows(f.dgDrive))
            ' A second profile replaces the rows of the first.
            File.WriteAllText("b.profile", Sample.Replace("Plexi 100W", "Bassman"))
            ' b.profile was written by a relative path, which lands in dir because NewFolder made
            ' dir the current folder.
            Run(AddressOf f.btnOpenProfile.PerformClick, ChooseFile(Path.Combine(dir, "b.profile")))
            ' Only the first amp name differs and the row count stays at two, so the grid was
            ' refilled rather than appended to.
            Assert.Equal("Bassman=Bassman|Recto Orange=Recto Orange", Rows(f.dgAmp))
        End Using
    End Sub

    <Fact>
    Sub Write_profile_saves_the_names_renames_and_capitalises_the_other_lines()
        Dim dir = NewFolder()
        Using f As New frmAxeEditTE
            f.Show()
            ' Writing before any profile is open only shows this warning box; the next assertion
            ' checks that no CSV was made.
            Assert.EndsWith("Open a Profile first!", Run(AddressOf f.btnWriteProfile.PerformClick).Single)
        End Using
        Assert.False(File.Exists("AxeEditMod.csv"))
        Using f = OpenSample(dir)
            ' The amp names swapped, one by an edit still open in the Amp grid, and a cab renamed.
            f.dgAmp.CurrentCell = f.dgAmp.Rows(0).Cells(2)
            f.dgAmp.BeginEdit(True)
            f.dgAmp.EditingControl.Text = "Recto Orange"
            ' Names is the table behind the grids; Select by DevType returns rows in grid order,
            ' so index 1 is the second amp, "Recto Orange".
            f.Names.Select("DevType='Amp'")(1)("newVal") = "Plexi 100W"
            f.Names.Select("DevType='Cab'")(1)("newVal") = "Open Back"
            ' With the box ticked, lines that are not renamed change case, as the Reverb line
            ' asserted at the end shows: "small room" becomes "Small Room" and "LARGE fx HALL"
            ' becomes "Large FX Hall".
            f.chkCapitalise.Checked = True
            Assert.EndsWith("Done!", Run(AddressOf f.btnWriteProfile.PerformClick).Single)
            ' There is one CSV line per grid row, written as type, original, new and kept in grid
            ' order; the Reverb line has no row and is not listed.
            Assert.Equal("Amp,Plexi 100W,Recto Orange" & vbCrLf & "Amp,Recto Orange,Plexi 100W" & vbCrLf & "Global,Global A,Global A" & vbCrLf &
                         "ToneStack,Default,Default" & vbCrLf & "ToneStack,Blackface,Blackface" & vbCrLf & "Cab,4x12 Basketweave,4x12 Basketweave" & vbCrLf &
                         "Cab,1x12 Open,Open Back" & vbCrLf & "Mic,SM57,SM57" & vbCrLf & "Mic,U87,U87" & vbCrLf & "Drive,Tube Screamer,Tube Screamer" & vbCrLf,
                         File.ReadAllText(Path.Combine(dir, "AxeEditMod.csv")))
            ' The cab renamed again and written a second time.
            f.Names.Select("DevType='Cab'")(1)("newVal") = "Open 2"
            ' The second write must leave the latest name, so the profile below holds "Open 2" and
            ' not "Open Back".
            Run(AddressOf f.btnWriteProfile.PerformClick)
        End Using
        Dim written = File.ReadAllText(Path.Combine(dir, "a.profile"))
        ' Both amp names appear swapped on the paramID 0 line, so one rename did not overwrite the
        ' other.
        Assert.Contains("paramID=""0"" item0=""Recto Orange"" item1=""Plexi 100W""/>", written)
        Assert.Contains("item0=""4x12 Basketweave"" item1=""Open 2""/>", written)
        Assert.Contains("<param effectType=""Reverb"" paramID=""0"" item0=""Small Room"" item1=""Large FX Hall""/>", written)
    End Sub

    <Fact>
    Sub Open_custom_backs_it_up_and_puts_its_names_back()
        Dim dir = NewFolder()
        ' The name differs from the default AxeEditMod.csv, and the button opens it through the
        ' file dialog.
        Dim csv = Path.Combine(dir, "AxeEditMod-mine.csv")
        File.WriteAllText(csv, "Drive,Tube Screamer,TS808" & vbCrLf & "Mic,SM57,Dyn 57" & vbCrLf & "Mic,U87,Ribbon" & vbCrLf)
        Using f = OpenSample(dir)
            Run(AddressOf f.btnOpenCustom.PerformClick, ChooseFile(csv))
            ' Opening a CSV backs it up beside itself, with ".BackUp" added to its name.
            Assert.True(File.Exists(csv & ".BackUp"))
            ' Names are placed by type and position: the first Mic line goes to the first mic row
            ' and the second to the second.
            Assert.Equal("Tube Screamer=TS808", Rows(f.dgDrive))
            Assert.Equal("SM57=Dyn 57|U87=Ribbon", Rows(f.dgMic))
            ' Amp has no line in the CSV, so its rows keep their original names.
            Assert.Equal("Plexi 100W=Plexi 100W|Recto Orange=Recto Orange", Rows(f.dgAmp))
        End Using
    End Sub

    <Fact>
    Sub Toggle_help_shows_and_hides_the_help_text_of_both_tools()
        NewFolder()
        ' Each pair is a tool and a phrase its help text must contain, the name of its main
        ' button.
        For Each pair In {Tuple.Create(Of Form, String)(New frmAxeEditTE, "Write Profile"), Tuple.Create(Of Form, String)(New frmIRFinder, "Extract and Match")}
            Using f = pair.Item1
                f.Show()
                ' The controls are looked up by name in the form's top-level Controls, so they
                ' must sit directly on the form.
                Dim help As TextBox = f.Controls("txtHelp"), button As Button = f.Controls("btnHelp")
                ' The first click shows the help and the second hides it again.
                button.PerformClick()
                Assert.True(help.Visible)
                Assert.Contains(pair.Item2, help.Text)
                button.PerformClick()
                Assert.False(help.Visible)
            End Using
        Next
    End Sub

    <Fact>
    Sub Choosing_the_dump_stores_its_folder_and_the_dump_comes_back_next_time()
        Dim dir = NewFolder()
        ' An empty catalogue lets the form load with no IRs.
        File.WriteAllText("IR_FileLib.xml", "<ArrayOfClsIR />")
        Dim dump = Path.Combine(dir, "system.syx")
        ' A zero-filled dump of 262156 bytes, the size Match accepts; RuleTests shows that one
        ' byte fewer is refused.
        File.WriteAllBytes(dump, New Byte(262155) {})
        ' Clearing IRPath makes the first form start with no remembered dump.
        My.Settings.IRPath = ""
        Using f As New frmIRFinder
            f.Show()
            ' The dialog returns the dump file, and the form shows it and enables Match.
            Run(AddressOf f.btnSetDir.PerformClick, ChooseFile(dump))
            Assert.Equal(dump, f.txtAxeCabDir.Text)
            Assert.True(f.btnMatch.Enabled)
        End Using
        ' Reload rereads the stored settings, so the check below proves IRPath was saved and not
        ' only set in memory.
        My.Settings.Reload()
        ' The setting holds the folder, not the file.
        Assert.Equal(dir, My.Settings.IRPath)
        Using f As New frmIRFinder
            f.Show()
            ' The second form rebuilds the full dump path from the stored folder alone.
            Assert.Equal(dump, f.txtAxeCabDir.Text)
            ' Matching the zero-filled dump against the empty catalogue shows no message box.
            Assert.Empty(Run(AddressOf f.btnMatch.PerformClick))
        End Using
    End Sub

    <Fact>
    Sub Scan_catalogues_the_8204_byte_syx_files_below_the_folder_and_reads_them_back()
        Dim dir = NewFolder()
        ' CreateDirectory returns lib/deep and Parent gives lib, so the library has one file at
        ' its top and one a level down.
        Dim library = Directory.CreateDirectory(Path.Combine(dir, "lib", "deep")).Parent.FullName
        ' The fixed seed makes the two files' contents, and so their checksums, the same on every
        ' run.
        Dim rnd As New Random(7)
        Dim ir(8203) As Byte, other(8203) As Byte
        rnd.NextBytes(ir)
        rnd.NextBytes(other)
        File.WriteAllBytes(Path.Combine(library, "deep", "one.syx"), ir)
        File.WriteAllBytes(Path.Combine(library, "two.syx"), other)
        ' This 100-byte .syx file is left out; the catalogue lists only the two 8204-byte files.
        File.WriteAllBytes(Path.Combine(library, "short.syx"), New Byte(99) {})
        My.Settings.IRPath = ""
        Dim texts As List(Of String)
        Using f As New frmIRFinder
            f.Show()
            ' With no catalogue and no dump, Match starts disabled.
            Assert.False(f.btnMatch.Enabled)
            ' The scan runs in the background after the dialog closes, so Run keeps pumping events
            ' until Match becomes enabled or 30 seconds pass.
            texts = Run(AddressOf f.btnScan.PerformClick,
                        Sub(d)
                            DirectCast(d, frmSearchLoc).txtIRDirRoot.Text = library
                            DirectCast(d, frmSearchLoc).btnStartScan.PerformClick()
                        End Sub, Function() f.btnMatch.Enabled)
            Assert.StartsWith("Processed Files in " & library, f.Text)
        End Using
        Assert.EndsWith("AxeFX compatible IR Catalog Created!", texts.Single)
        ' A typed folder is saved to SearchData on its own.
        Assert.Equal(library, My.Settings.SearchData)
        Using f As New frmIRFinder
            f.Show()
            Assert.True(f.btnSetDir.Enabled)
            ' When a catalogue is present, the status bar offers a refresh.
            Assert.StartsWith("Refresh if you have added IRs since:", f.StatusStrip1.Items(0).Text)
            Dim IRs As Collection(Of clsIR) = GetPrivate(f, "IRs")
            Dim md5 = Function(b As Byte()) BitConverter.ToString(Security.Cryptography.MD5.Create.ComputeHash(b)).Replace("-", "")
            ' Each entry holds the full path and the uppercase MD5 without dashes; the expected
            ' order lists the top-level file before the one in the subfolder.
            Assert.Equal({Path.Combine(library, "two.syx") & " " & md5(other), Path.Combine(library, "deep", "one.syx") & " " & md5(ir)},
                         IRs.Select(Function(i) i.Filename & " " & i.Checksum))
            ' A scan that fails keeps the catalogue: Mono's path mapping can't read a name holding "\".
            Process.Start("touch", """" & library & "/a\b.syx""").WaitForExit()
            ' The catalogue text is kept before the failing scan, to compare with afterwards.
            Dim saved = File.ReadAllText("IR_FileLib.xml")
            ' Only Start is pressed, so the dialog scans with whatever it restored on opening.
            texts = Run(AddressOf f.btnScan.PerformClick, Sub(d) DirectCast(d, frmSearchLoc).btnStartScan.PerformClick(), Function() f.btnMatch.Enabled)
            Assert.DoesNotContain("Created", texts.Single)
            ' The failed scan leaves the catalogue file unchanged.
            Assert.Equal(saved, File.ReadAllText("IR_FileLib.xml"))
        End Using
    End Sub

    <Fact>
    Sub Extract_and_match_writes_the_ten_user_IRs_and_logs_their_matches()
        Dim dir = NewFolder()
        ' unit holds the system dump and receives the written USER files; library is the folder
        ' scanned for matches.
        Dim unit = Directory.CreateDirectory(Path.Combine(dir, "unit")).FullName
        Dim library = Directory.CreateDirectory(Path.Combine(dir, "lib")).FullName
        ' 262156 random bytes, the dump size Match accepts, fixed by seed 3.
        Dim dump(262155) As Byte
        Call New Random(3).NextBytes(dump)
        File.WriteAllBytes(Path.Combine(unit, "system.syx"), dump)
        ' A short .syx file in the unit folder does not add to the ten results.
        File.WriteAllBytes(Path.Combine(unit, "note.syx"), New Byte(99) {})
        ' The third user IR, as the unit would send it, catalogued from a folder of IRs.
        Dim third(8191) As Byte
        ' The third user IR is the block at index 2, 2 * 8192 + 9 = 16393 bytes in; CreateIRSysEx
        ' wraps it as the 8204-byte file the unit would send.
        Array.Copy(dump, 2 * 8192 + 9, third, 0, 8192)
        File.WriteAllBytes(Path.Combine(library, "Cab Three.syx"), New clsSysEx().CreateIRSysEx(third))
        Using f As New frmIRFinder
            f.Show()
            ' A fresh list replaces any catalogue loaded at start, so only the file scanned here
            ' is known.
            SetPrivate(f, "IRs", New Collection(Of clsIR))
            ' processDrive scans the library directly, skipping the search dialog.
            CallPrivate(f, "processDrive", Nothing, 0, library)
            ' The completion handler is called by hand, as the background worker would call it,
            ' inside Run so any box it shows is closed.
            Run(Sub() CallPrivate(f, "gbwProcessFilesThread_RunWorkerCompleted", f, New ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False)))
            ' IRPath points at unit, where the USER files are expected.
            My.Settings.IRPath = unit
            f.txtAxeCabDir.Text = Path.Combine(unit, "system.syx")
            ' A successful match shows no message box.
            Assert.Empty(Run(AddressOf f.btnMatch.PerformClick))
            For i = 1 To 10
                ' The ten files USER 01 to USER 10 each have 8204 bytes: 9 header bytes, the
                ' 8192-byte block, two checksum bytes and the end byte.
                Assert.Equal(8204, New FileInfo(Path.Combine(unit, "USER " & i.ToString("00") & ".syx")).Length)
            Next
            ' Blank lines are dropped and the rest sorted, so log(1) is USER 02 and log(2) is USER
            ' 03, whatever order they were written in.
            Dim log = f.txtLog.Lines.Where(Function(l) l <> "").OrderBy(Function(l) l).ToList
            Assert.Equal(10, log.Count)
            ' USER 02 holds random bytes with no catalogued twin.
            Assert.Equal("USER 02.syx match not found", log(1))
            ' USER 03 was catalogued from the same block, so it matches the library file.
            Assert.Equal("USER 03.syx matches " & Path.Combine(library, "Cab Three.syx"), log(2))
        End Using
    End Sub

    <Fact>
    Sub An_uncaught_error_shows_the_Ooops_box_with_method_and_line_then_ends()
        NewFolder()
        Dim err As Exception = Nothing
        ' The single Amp param has no item attributes, so reading it throws inside the form.
        File.WriteAllText("bad.profile", "<param effectType=""Amp"" paramID=""0""/>")
        Try
            ' An amp line without items.
            CallPrivate(New frmAxeEditTE, "ReadProfile", "bad.profile")
        Catch ex As Reflection.TargetInvocationException
            ' Invoke wraps the thrown error in TargetInvocationException; the inner one is what
            ' the handler must report.
            err = ex.InnerException
        End Try
        ' ExitApplication starts False, so the last assertion shows that the handler set it.
        Dim e As New ApplicationServices.UnhandledExceptionEventArgs(False, err)
        Dim app As New My.MyApplication
        ' Run closes the handler's message box and returns its title and text.
        Dim texts = Run(Sub() CallPrivate(app, "MyApplication_UnhandledException", app, e))
        ' The text joins the message, the name of the method in the error's first stack frame, and
        ' that frame's line after "@ Line: ".
        Assert.StartsWith("Ooops!: " & err.Message & vbNewLine & New StackTrace(err).GetFrame(0).GetMethod.Name & " @ Line: ", texts.Single)
        Assert.True(e.ExitApplication)
    End Sub
End Class
