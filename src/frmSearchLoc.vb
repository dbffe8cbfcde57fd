' A dialog that lets the user search either one directory or a set of drives ticked in a grid. On
' load it lists every drive in the first table of dsDrives and then restores the SearchData
' setting. That setting holds either a directory path or a "*" followed by the names of the ticked
' drives, each ending in "|". Start Scan writes the same format back, saves the settings and
' closes the dialog with OK. Typing a directory that exists disables the drive grid.
Imports System.IO
Public Class frmSearchLoc

    Private Sub frmSearchLoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If txtIRDirRoot.Text.Length <= 0 Then
                lblSrch.Text = "Will Search Selected Drives Only!"
            End If

            For Each Drive1 As DriveInfo In My.Computer.FileSystem.Drives
                Dim newRow As DataRow
                newRow = dsDrives.Tables(0).NewRow
                newRow(0) = Drive1.Name
                newRow(3) = Drive1.DriveType.ToString
                newRow(1) = False
                ' Column 1 holds the tick box, and fixed and network drives start ticked.
                If Drive1.DriveType = System.IO.DriveType.Fixed Or Drive1.DriveType = System.IO.DriveType.Network Then newRow(1) = True

                dsDrives.Tables(0).Rows.Add(newRow)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Load previous Search Settings (if they exist)..

        Dim s As String = ""

        Try
            s = My.Settings.SearchData

            ' A leading "*" marks a saved drive list, and any other text is taken as a directory
            ' path. For example, "*C:\|D:\|" splits into "*C:\", "D:\" and ""; once the star is
            ' removed, only C:\ and D:\ end up ticked.
            If s.StartsWith("*") Then
                Dim srcs() As String = s.Split("|")
                '*Remove* the star - I won't even bother to test for it since I did above..
                srcs(0) = srcs(0).Replace("*", "")
                For Each row As DataRow In dsDrives.Tables(0).Rows
                    Dim found As Boolean = False
                    For Each FoundSt As String In srcs
                        If FoundSt = row(0) Then found = True
                    Next
                    If found Then
                        row(1) = True
                    Else
                        row(1) = False
                    End If
                Next
            Else
                ' Setting the text raises TextChanged, which updates the label and the grid's
                ' enabled state.
                txtIRDirRoot.Text = s
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        DataGridView1.DataSource = dsDrives.Tables(0)

    End Sub


    Private Sub btnStartScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartScan.Click
        'Copy selections to a string -
        'if no selections are found then copy selections from Drives!
        If Len(txtIRDirRoot.Text) <= 1 Or Not My.Computer.FileSystem.DirectoryExists(txtIRDirRoot.Text) Then

            Dim s As String = ""
            For Each r As DataRow In dsDrives.Tables(0).Rows
                ' The trailing "|" leaves an empty last piece when the list is split on load, and
                ' that piece matches no drive name.
                If r(1) = True Then s += r(0) & "|"
            Next

            My.Settings.SearchData = "*" & s

        Else
            My.Settings.SearchData = txtIRDirRoot.Text
        End If

        My.Settings.Save()
        DialogResult = DialogResult.OK

    End Sub

    Private Sub btnSetDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDir.Click
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            txtIRDirRoot.Text = FolderBrowserDialog1.SelectedPath
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtIRDirRoot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIRDirRoot.TextChanged
        ' Empty text always means a drive search with the grid enabled.
        If txtIRDirRoot.Text.Length > 0 Then
            Try
                If My.Computer.FileSystem.DirectoryExists(txtIRDirRoot.Text) Then
                    DataGridView1.Enabled = False
                    lblSrch.Text = "Will Search Directory Only!"
                Else
                    lblSrch.Text = "Will Search Selected Drives Only!"
                    DataGridView1.Enabled = True
                End If
            Catch ex As Exception

            End Try
        Else
            lblSrch.Text = "Will Search Selected Drives Only!"
            DataGridView1.Enabled = True
        End If
    End Sub
End Class
