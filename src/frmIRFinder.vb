' Builds a catalogue of impulse-response .syx files found on disk, keyed by checksum, and matches
' the IR slots inside a device system dump against it. A scan runs on the BackgroundWorker
' gbwProcessFilesThread. DoWork walks drives or a folder through processDrive, which fills the
' shared IRs collection. RunWorkerCompleted then saves the collection to IR_FileLib.xml, or
' reloads the saved copy on error. Matching first writes ten slot files from the dump into the
' IRPath folder via CreateSyx, then checksums every 8204-byte .syx there against IRs.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.IO
Imports System.Xml.Serialization

Public Class frmIRFinder
    ''' <summary>
    ''' Replaced as a whole by btnScan_Click and DeSerialize, and filled from the worker thread
    ''' during a scan while the buttons that read it are disabled.
    ''' </summary>
    Private IRs As Collection(Of clsIR)

    Private Sub frmIRFinder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loading first lets the IsNothing check below see whether a saved catalogue exists; when
        ' none does, that block overrides the Match state set just after.
        DeSerialize()
        If My.Settings.IRPath = "" Then
            Me.btnMatch.Enabled = False
        Else
            Me.txtAxeCabDir.Text = My.Settings.SystemDump
            Me.btnMatch.Enabled = True
        End If
        If IsNothing(IRs) Then
            Me.txtAxeCabDir.Enabled = False
            Me.btnSetDir.Enabled = False
            Me.btnMatch.Enabled = False
        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.txtHelp.Visible = Not Me.txtHelp.Visible
    End Sub

    Private Sub btnSetDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDir.Click
        Try
            OpenFileDialog1.InitialDirectory = My.Settings.IRPath
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            OpenFileDialog1.ShowDialog()
            Me.txtAxeCabDir.Text = OpenFileDialog1.FileName
            ' Stores the dump for the next start, and its folder; extraction writes into and matching
            ' reads from this folder.
            My.Settings.SystemDump = txtAxeCabDir.Text
            ' IRPath is the dump's folder, e.g. a dump at D:\Axe\dump.syx gives D:\Axe.
            My.Settings.IRPath = My.Computer.FileSystem.GetFileInfo(txtAxeCabDir.Text).DirectoryName
            My.Settings.Save()
            Me.btnMatch.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        Dim dlgResult As DialogResult
        ' RunWorkerAsync throws if called while the worker is still busy, so a second scan is
        ' refused here.
        If gbwProcessFilesThread.IsBusy Then
            MsgBox("Already scanning...")
            Exit Sub
        End If
        Dim frmSL As New frmSearchLoc
        dlgResult = frmSL.ShowDialog()
        If dlgResult <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' A fresh collection per scan, so the catalogue holds only what this scan finds; the
        ' previous catalogue survives only in the XML file until RunWorkerCompleted overwrites it.
        IRs = New Collection(Of clsIR)
        gbwProcessFilesThread.RunWorkerAsync()
        Me.txtAxeCabDir.Enabled = False
        Me.btnSetDir.Enabled = False
        Me.btnMatch.Enabled = False
        Me.StatusStrip1.Items.Item(0).Text = "Started... " & Now
        Console.WriteLine("Started..." & Now)
    End Sub

    Private Sub gbwProcessFilesThread_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles gbwProcessFilesThread.DoWork
        Dim drivenum As Integer = My.Computer.FileSystem.Drives.Count
        Dim intPerc As Integer
        Dim DI As DriveInfo

        Dim startDoing As String()
        Dim Searchdata As String = ""
        Searchdata = My.Settings.SearchData
        ' A leading "*" marks a "|"-separated list of drive names, e.g. "*C:\|D:\" becomes {"C:\",
        ' "D:\"} once the star is stripped from the first entry; anything else is taken as one
        ' folder path. A drive that throws is skipped without a message and the remaining drives
        ' still run.
        If Searchdata.StartsWith("*") Then
            startDoing = Searchdata.Split("|")
            startDoing(0) = startDoing(0).Replace("*", "")
            For Each drivername As String In startDoing
                Try
                    DI = My.Computer.FileSystem.GetDriveInfo(drivername)
                    gbwProcessFilesThread.ReportProgress(0, "Searching Files in " & DI.Name & "...")
                    processDrive(DI, intPerc / drivenum * 100)
                Catch ex As Exception

                End Try
            Next
        Else
            gbwProcessFilesThread.ReportProgress(0, "Searching Files in " & Searchdata & "...")
            processDrive(Nothing, intPerc / drivenum * 100, Searchdata)
        End If


    End Sub

    Private Sub gbwProcessFilesThread_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles gbwProcessFilesThread.ProgressChanged
        ' Summary messages ("Searching/Found/Processed Files in ...") go to the title bar and
        ' per-file paths to the status strip; a file path that itself contains "Files" also lands
        ' in the title.
        If e.UserState.Contains("Files") Then
            Me.Text = e.UserState & "  " & Now
        Else
            Me.StatusStrip1.Items.Item(0).Text = e.UserState & "   " & Now
        End If

    End Sub

    Private Sub gbwProcessFilesThread_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles gbwProcessFilesThread.RunWorkerCompleted
        Me.StatusStrip1.Items.Item(0).Text = "Finished... " & Now
        Console.WriteLine("Finished..." & Now)
        ' A scan that failed keeps the saved catalogue.
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
            ' Needed because btnScan_Click already replaced IRs with the partial scan result.
            DeSerialize()
        Else
            Serialize()
        End If
        Me.txtAxeCabDir.Enabled = True
        Me.btnSetDir.Enabled = True
        Me.btnMatch.Enabled = True
    End Sub

    Private Sub processDrive(ByVal DriveInfo As IO.DriveInfo, ByVal perc As Integer, Optional ByVal Filepath As String = "")
        Dim filesArray As List(Of String)
        If Filepath <> "" Then
            ' Both branches search recursively for *.syx; the drive branch starts at the drive's
            ' root directory.
            filesArray = clsFileSearch.GetFilesRecursive(Filepath, "*.syx")
        Else
            filesArray = clsFileSearch.GetFilesRecursive(DriveInfo.RootDirectory.ToString, "*.syx")
        End If
        If Filepath <> "" Then
            gbwProcessFilesThread.ReportProgress(perc, "Found Files in " & Filepath & "...")
        Else
            gbwProcessFilesThread.ReportProgress(perc, "Found Files in " & DriveInfo.Name & "...")
        End If

        For Each foundFile As String In filesArray
            ' The checksum is taken for every found file before the size filter, so files that are
            ' not kept are still read.
            Dim Checksum As String = clsChecksum.GetCheckSum(foundFile)
            Dim newIR As New clsIR
            newIR.Filename = foundFile
            newIR.Checksum = Checksum
            newIR.FileSize = My.Computer.FileSystem.GetFileInfo(foundFile).Length
            ' Only files of exactly this length are catalogued; the check in btnMatch_Click uses
            ' the same length, so both sides are compared alike.
            If newIR.FileSize = 8204 Then
                IRs.Add(newIR)
            End If
            gbwProcessFilesThread.ReportProgress(perc, foundFile)
        Next
        If Filepath <> "" Then
            gbwProcessFilesThread.ReportProgress(perc, "Processed Files in " & Filepath & "...")
        Else
            gbwProcessFilesThread.ReportProgress(perc, "Processed Files in " & DriveInfo.Name & "...")
        End If
        Console.WriteLine("PROCESSED FILES..." & Now)
    End Sub

  
    Private Sub btnMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMatch.Click
        If Not My.Computer.FileSystem.FileExists(txtAxeCabDir.Text) Then
            MsgBox("File Does Not Exists!" & vbNewLine & "click ... to browse for System Dump")
            Exit Sub
        End If
        Dim sysdump As Byte() = My.Computer.FileSystem.ReadAllBytes(txtAxeCabDir.Text)

        ' The whole file is already read above; only the exact length of 262156 bytes is accepted.
        If My.Computer.FileSystem.GetFileInfo(txtAxeCabDir.Text).Length <> 262156 Then
            MsgBox("Not a valid AxeFX System Dump...?")
            Exit Sub
        End If

        Me.txtLog.Text = ""
        ' Slots 0 to 9 are written to IRPath as "USER 01.syx" to "USER 10.syx", replacing earlier
        ' copies. The listing below then picks these files up together with any other .syx in that
        ' folder.
        For i As Integer = 0 To 9
            CreateSyx(sysdump, i)
        Next
        Dim AxeIRs As New Collection(Of clsIR)
        ' Only the top level of IRPath is listed, not its subfolders.
        Dim AxeIRFilesCollection As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(My.Settings.IRPath, FileIO.SearchOption.SearchTopLevelOnly, "*.syx")
        Dim found As Boolean = False
        For Each AxeIRFile As String In AxeIRFilesCollection
            found = False
            If My.Computer.FileSystem.GetFileInfo(AxeIRFile).Length = 8204 Then
                Dim AxeIRFileName As String = My.Computer.FileSystem.GetFileInfo(AxeIRFile).Name
                Dim Checksum As String = clsChecksum.GetCheckSum(AxeIRFile)
                Dim newAxeIR As New clsIR
                newAxeIR.Filename = AxeIRFile
                newAxeIR.Checksum = Checksum
                newAxeIR.FileSize = My.Computer.FileSystem.GetFileInfo(AxeIRFile).Length
                If newAxeIR.FileSize = 8204 Then
                    AxeIRs.Add(newAxeIR)
                End If
                For Each sourceIR As clsIR In IRs
                    If Checksum = sourceIR.Checksum Then
                        ' The catalogue entry for the very same path is skipped, so a file that
                        ' was also catalogued does not match itself. Every other catalogued file
                        ' with an equal checksum is logged, so one slot can report several
                        ' matches.
                        If sourceIR.Filename <> AxeIRFile Then
                            Me.txtLog.Text &= AxeIRFileName & " matches " & sourceIR.Filename & vbNewLine
                            found = True
                        End If
                    End If
                Next
                If Not found Then
                    Me.txtLog.Text &= AxeIRFileName & " match not found" & vbNewLine
                End If
                Me.txtLog.Text &= vbNewLine
            End If
        Next
    End Sub

    Private Sub CreateSyx(ByVal source As Byte(), ByVal IRnum As Integer)
        Dim S As New clsSysEx
        Dim temp As Byte() = New Byte(8191) {}
        Dim output As Byte()
        Try
            ' Slot n starts at byte n*8192+9 and is 8192 bytes long, e.g. IRnum 3 copies bytes
            ' 24585 to 32776 and is saved as "USER 04.syx". The last slot ends at byte 81929,
            ' inside the 262156-byte dump. A failure shows a message and the other slots still
            ' run.
            Array.Copy(source, (IRnum * 8192) + 9, temp, 0, 8192)

            output = S.CreateIRSysEx(temp)
            ' Append is False, so an existing slot file is replaced.
            My.Computer.FileSystem.WriteAllBytes(My.Settings.IRPath & "\USER " & Format(IRnum + 1, "00") & ".syx", output, False)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Serialize()

        ' The relative name resolves against the current working directory, the same place
        ' DeSerialize reads from.
        If My.Computer.FileSystem.FileExists("IR_FileLib.xml") Then
            Try
                My.Computer.FileSystem.DeleteFile("IR_FileLib.xml")
            Catch ex As Exception
                MsgBox("Cannot Delete")
            End Try
        End If

        Try
            Dim ser As XmlSerializer
            Using writer As New StreamWriter("IR_FileLib.xml")
                ser = New XmlSerializer(IRs.GetType())

                ser.Serialize(writer, IRs)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Leaving here skips the success message after a failed write.
            Exit Sub
        End Try
        MsgBox("AxeFX compatible IR Catalog Created!")

    End Sub

    Private Sub DeSerialize()
        If My.Computer.FileSystem.FileExists("IR_FileLib.xml") Then
            ' An empty collection is set first so XmlSerializer gets its type from it. A parse
            ' failure then leaves IRs empty rather than Nothing, which keeps the Load handler from
            ' disabling the controls.
            IRs = New Collection(Of clsIR)

            Dim ser As XmlSerializer
            Using reader As New StreamReader("IR_FileLib.xml")

                ser = New XmlSerializer(IRs.GetType())
                Try
                    IRs = CType(ser.Deserialize(reader), Collection(Of clsIR))
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End Using
            ' The time shown is the file's last write time, i.e. when Serialize last wrote a
            ' catalogue.
            StatusStrip1.Items.Item(0).Text = "Refresh if you have added IRs since:" & My.Computer.FileSystem.GetFileInfo("IR_FileLib.xml").LastWriteTime
        End If
    End Sub
End Class
