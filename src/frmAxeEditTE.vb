' Edits the names listed inside a profile file and writes them back. Opening a profile splits its
' text into one line per element ending in "/>". From lines picked out by effect type and paramID
' it pulls the quoted item values into the shared Names table as type, original name and new name,
' and six filtered views show each type in its own grid. A CSV of earlier renames can be laid onto
' the loaded rows by their position within each type. Writing saves the table as that CSV, swaps
' each original quoted value for its new one on the matching lines, and overwrites the profile, so
' a profile must be opened before writing.
Imports System.IO
Public Class frmAxeEditTE
    ''' <summary>
    ''' Each array holds the item values of the last profile line that matched its category, and is
    ''' replaced on every match.
    ''' </summary>
    Dim AmpName(), GlobalName(), ToneStackName(), CabName(), MicName(), DriveName() As String
    Dim NewAmpName(), NewGlobalName(), NewToneStackName(), NewCabName(), NewMicName(), NewDriveName() As String
    Dim Profile As String
    ''' <summary>
    ''' Holds the split lines of the opened profile; WriteProfile rewrites them in place. It stays
    ''' Nothing until a profile has been read, which the write button checks.
    ''' </summary>
    Dim ProfileLine As String()
    Dim ProfileFile As String
    ''' <summary>
    ''' Path of the rename CSV; empty until one is opened or the first write picks a default.
    ''' </summary>
    Dim SettingsFiles As String
    ''' <summary>
    ''' Stays Nothing when the folder is absent, so the dialogs open at their default place and
    ''' WriteProfile falls back to a relative file name.
    ''' </summary>
    Dim profilePath As String

    Private Sub frmAxeEditTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Fractal Audio\Axe-Edit\Profiles") Then
            profilePath = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Fractal Audio\Axe-Edit\Profiles"
        End If

        Try
            'Accept Changes (to clear changed values) and then define DataViews
            Names.AcceptChanges()

            ' All six views read the one Names table, so an edit in any grid changes the shared
            ' rows, and each row that ReadProfile adds shows in the grid whose filter matches its
            ' type text.
            Dim dv As New DataView(Names)
            Dim dvCab As New DataView(Names)
            Dim dvGlobal As New DataView(Names)
            Dim dvMic As New DataView(Names)
            Dim dvToneStack As New DataView(Names)
            Dim dvDrive As New DataView(Names)

            ' The filter values must equal the type strings that ReadProfile writes into column 0.
            dv.RowFilter = "devtype='Amp'"
            dvGlobal.RowFilter = "devtype='Global'"
            dvToneStack.RowFilter = "devtype='ToneStack'"
            dvCab.RowFilter = "devtype='Cab'"
            dvMic.RowFilter = "devtype='Mic'"
            dvDrive.RowFilter = "devtype='Drive'"

            dgAmp.DataSource = dv
            dgGlobal.DataSource = dvGlobal
            dgToneStack.DataSource = dvToneStack
            dgCab.DataSource = dvCab
            dgMic.DataSource = dvMic
            dgDrive.DataSource = dvDrive

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub btnOpenCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenCustom.Click
        OpenFileDialog1.InitialDirectory = profilePath
        OpenFileDialog1.Filter = "AxeEdit Mod File|AxeEditMod*.csv"
        OpenFileDialog1.FileName = ""
        ' The dialog result is not read; on cancel FileName stays "", which VB treats as equal to
        ' Nothing, so the handler exits.
        OpenFileDialog1.ShowDialog()
        Dim fil As String = OpenFileDialog1.FileName
        If OpenFileDialog1.FileName = Nothing Then
            Exit Sub
        End If

        ' The backup is overwritten on every open, so it holds the file as it was at the latest
        ' open.
        If My.Computer.FileSystem.FileExists(fil) Then
            My.Computer.FileSystem.CopyFile(fil, fil & ".BackUp", True)
        End If

        SettingsFiles = fil
        ' Only rows already in Names get values, so a profile should be loaded first; with an
        ' empty table every lookup fails inside ReadSettings' Try blocks and nothing changes.
        ReadSettings(fil)
    End Sub

    Private Sub btnOpenProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenProfile.Click
        OpenFileDialog1.InitialDirectory = profilePath
        OpenFileDialog1.Filter = "AxeEdit Profile|*.profile"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = Nothing Then
            Exit Sub
        End If
        Dim fil = OpenFileDialog1.FileName

        If My.Computer.FileSystem.FileExists(fil) Then
            My.Computer.FileSystem.CopyFile(fil, fil & ".BackUp", True)
        End If

        ProfileFile = fil
        ReadProfile(fil)
    End Sub

    Private Sub btnWriteProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteProfile.Click
        If IsNothing(ProfileLine) Then
            MsgBox("Open a Profile first!")
            Exit Sub
        End If
        WriteProfile()
        MsgBox("Done!")
    End Sub

   
    ''' <summary>
    ''' The rows of an earlier profile are cleared first. Each name is stored as both origVal and
    ''' newVal, so unedited names write back unchanged.
    ''' </summary>
    Private Sub ReadProfile(ByVal f As String)

        Try
            ' If the read fails, the rows and lines of the previous profile are kept.
            Profile = My.Computer.FileSystem.ReadAllText(f)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Names.Clear()

        'Every time I get AxeEdit to output a profile, it gives a horrible long line. This breaks that line up into shorter lines,
        'breaking at the end of each effect.
        Profile = Profile.Replace(vbNewLine, "").Replace(vbLf, "").Replace("/>", "/>" & vbNewLine)

        'Break up the text file into separate lines at each /r only
        ProfileLine = Profile.Split(vbCr)
        ' Every piece after the first begins with the line feed left behind by the vbNewLine
        ' inserted above; the Contains tests ignore it.
        For Each Line As String In ProfileLine

            'Look for the Amp Name
            If Line.Contains("effectType=""Amp") And Line.Contains("paramID=""0""") Then
                AmpName = GetItems(Line)
                For Each Item As String In AmpName
                    Dim row As DataRow
                    row = Names.NewRow
                    ' Column 0 is the type used by the view filters and by the lookups in
                    ' ReadSettings and WriteProfile; columns 1 and 2 both start as the item value.
                    row.Item(0) = "Amp"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If

            'Look for the Global Settings
            If Line.Contains("effectType=""Amp") And Line.Contains("paramID=""31""") Then
                GlobalName = GetItems(Line)
                For Each Item As String In GlobalName
                    Dim row As DataRow
                    row = Names.NewRow
                    row.Item(0) = "Global"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If

            'Look for the Tone Stack Names (Amp Block)
            If Line.Contains("effectType=""Amp") And Line.Contains("paramID=""34""") Then
                ToneStackName = GetItems(Line)
                For Each Item As String In ToneStackName
                    Dim row As DataRow
                    row = Names.NewRow
                    row.Item(0) = "ToneStack"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If

            'Look for the Cab Name
            If Line.Contains("effectType=""Cab") And Line.Contains("paramID=""0""") Then

                'Populate an array with every Cab Name
                CabName = GetItems(Line)
                For Each Item As String In CabName
                    Dim row As DataRow
                    row = Names.NewRow
                    row.Item(0) = "Cab"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If

            'Look for the Mic Names
            If Line.Contains("effectType=""Cab") And Line.Contains("paramID=""1""") Then

                'Populate an array with every Mic Name
                MicName = GetItems(Line)

                For Each Item As String In MicName
                    Dim row As DataRow
                    row = Names.NewRow
                    row.Item(0) = "Mic"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If

            'Look for the Drive Names
            If Line.Contains("effectType=""Drive") And Line.Contains("paramID=""0""") Then

                'Populate an array with every Drive Name
                DriveName = GetItems(Line)

                For Each Item As String In DriveName
                    Dim row As DataRow
                    row = Names.NewRow
                    row.Item(0) = "Drive"
                    row.Item(1) = Item
                    row.Item(2) = Item
                    Names.Rows.Add(row)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads lines of "type,original,new" and puts the third field into the nth row of that type,
    ''' where n counts consecutive lines of the same type. For example, Amp,a,x then Amp,b,y then
    ''' Cab,c,z gives x to the first Amp row, y to the second and z to the first Cab row. The
    ''' original-name field is ignored, and a type's count restarts whenever the type changes, so
    ''' each type's lines must be grouped the way WriteProfile writes them.
    ''' </summary>
    Private Sub ReadSettings(ByVal file As String)

        Dim ttext As String
        Dim ttextarray() As String

        Try
            ttext = My.Computer.FileSystem.ReadAllText(file)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Splitting on line feeds leaves a carriage return on the last field, which is stripped
        ' when the value is stored. The empty piece after the final newline has type "" and finds
        ' no row.
        ttextarray = ttext.Split(vbLf)
        Dim position As Integer = 0
        Dim devOld As String = ""
        For Each line As String In ttextarray
            Dim linearray As String() = line.Split(",")
            If linearray(0) <> devOld Then
                position = 0
            End If
            devOld = linearray(0)

            Try
                ' A position past the rows of that type throws here, and a line with fewer than
                ' three fields throws in the inner Try; both are swallowed, so such lines are
                ' skipped.
                Dim newdr As DataRow = Names.Select("DevType='" & linearray(0) & "'")(position)
                If Not IsNothing(newdr) Then

                    Try
                        newdr.Item("newVal") = linearray(2).Replace(vbCr, "")
                    Catch ex As Exception
                    End Try

                End If

            Catch ex As Exception
            End Try

            ' The count advances even when a lookup fails, which keeps the lines that follow lined
            ' up with their rows.
            position += 1

        Next
    End Sub

    ''' <summary>
    ''' Takes the text from the first "item0=" and splits it on "item"; from each piece it keeps the
    ''' text between the first and last double quote. For example, ' item0="Clean" item1="Lead"
    ''' /&gt;' yields "Clean" and "Lead". The input must contain "item0=", or Substring receives -1
    ''' and throws. The result starts as one empty string, so with no pieces that single "" is
    ''' returned.
    ''' </summary>
    Private Function GetItems(ByVal input As String) As String()
        Dim aName() As String = input.Substring(input.IndexOf("item0=")).Split(New String() {"item"}, StringSplitOptions.RemoveEmptyEntries)
        Dim sString As String
        Dim num, start, finish As Integer
        Dim result() As String = {""}
        For Each item As String In aName
            start = item.IndexOf(Chr(34)) + 1
            finish = item.LastIndexOf(Chr(34))
            sString = item.Substring(start, finish - start)
            Array.Resize(result, num + 1)
            result(num) = sString
            num += 1
        Next
        Return result
    End Function

    ''' <summary>
    ''' Keeps the text before "item0=" unchanged and applies proper case to the rest, then turns
    ''' "Item" back into "item" and restores "FX". For example, 'item0="clean amp"' becomes
    ''' 'item0="Clean Amp"'. A line without "item0=" throws, and the caller catches it.
    ''' </summary>
    Private Function Capitalize(ByVal i As String) As String

        Dim s As String = i.Substring(i.IndexOf("item0="))
        Dim n As String = i.Substring(0, i.IndexOf("item0="))
        Dim t As String

        If s.Length > 0 Then
            t = n & StrConv(s, VbStrConv.ProperCase).Replace("Item", "item").Replace("Fx", "FX")
        Else
            t = i
        End If

        Return t

    End Function

    Private Sub WriteProfile()

        ' Commits any pending cell edit in the Amp grid so that its value is in Names before
        ' saving.
        dgAmp.EndEdit()

        Dim lineIndex As Integer
        Dim NewDataString As String
        ' One line per row in table order, as type, original and new, which is the layout
        ' ReadSettings reads back.
        For Each R As Data.DataRow In Names.Rows
            NewDataString += R(0) & "," & R(1) & "," & R(2) & vbNewLine
        Next

        If SettingsFiles = "" Then
            ' When profilePath is Nothing, Path.Combine gets "" and the CSV goes to the current
            ' directory.
            SettingsFiles = Path.Combine(If(profilePath, ""), "AxeEditMod.csv")
        End If
     
        My.Computer.FileSystem.WriteAllText(SettingsFiles, NewDataString, False)


        For Each Line As String In ProfileLine
            Dim modified As Boolean = False

            ' These tests are broader than those in ReadProfile: they look for "Amp", "Cab" or
            ' "Drive" anywhere in the line, and the Cab and Mic renames also apply to paramID 2
            ' and 3 lines.
            If Line.Contains("Amp") And Line.Contains("paramID=""0""") Then
                Dim result() As Data.DataRow = Names.Select("DevType='Amp'")
                For Each row In result
                    ' Matching from =" to the closing quote ties each match to a whole quoted value. The
                    ' Chr(1) put before the new name keeps a later row from renaming it again; it is
                    ' removed when the line is stored.
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                ' Marks the line as holding names, so the capitalising step below leaves it alone.
                modified = True
            End If

            If Line.Contains("Amp") And Line.Contains("paramID=""31""") Then
                Dim result2() As Data.DataRow = Names.Select("DevType='Global'")
                For Each row In result2
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                modified = True
            End If

            If Line.Contains("Amp") And Line.Contains("paramID=""34""") Then
                Dim result2() As Data.DataRow = Names.Select("DevType='ToneStack'")
                For Each row In result2
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                modified = True
            End If

            If Line.Contains("Cab") And (Line.Contains("paramID=""0""") Or Line.Contains("paramID=""2""")) Then
                Dim result2() As Data.DataRow = Names.Select("DevType='Cab'")
                For Each row In result2
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                modified = True
            End If

            If Line.Contains("Cab") And (Line.Contains("paramID=""1""") Or Line.Contains("paramID=""3""")) Then
                Dim result2() As Data.DataRow = Names.Select("DevType='Mic'")
                For Each row In result2
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                modified = True
            End If

            If Line.Contains("Drive") And Line.Contains("paramID=""0""") Then
                Dim result2() As Data.DataRow = Names.Select("DevType='Drive'")
                For Each row In result2
                    Line = Line.Replace("=" & Chr(34) & row(1) & Chr(34), "=" & Chr(34) & Chr(1) & row(2) & Chr(34))
                Next
                modified = True
            End If

            ' Only lines outside every name category are proper-cased; if Capitalize throws, the
            ' line is kept as it was.
            If chkCapitalise.Checked Then
                If Not modified Then
                    Try
                        Line = Capitalize(Line)
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' The loop variable is a copy, so the result is stored back by index; lineIndex starts
            ' at zero by default.
            ProfileLine(lineIndex) = Line.Replace(Chr(1), "")
            lineIndex += 1
        Next

        Dim Profiletext As String = ""
        For Each line As String In ProfileLine
            ' Each line is written with a trailing line feed.
            Profiletext += line & vbLf
        Next

        ' Overwrites the opened profile in place; its backup was made when it was opened.
        My.Computer.FileSystem.WriteAllText(ProfileFile, Profiletext, False)

        ' The profile now holds the new names, so a later write matches them.
        For Each R As Data.DataRow In Names.Rows
            R(1) = R(2)
        Next

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Each click shows or hides the help text.
        txtHelp.Visible = Not txtHelp.Visible
    End Sub
End Class
