Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

Public Class clsChecksum
    Public Shared Function GetCheckSum(ByVal filepath As String) As String
        ' Calculates file checksum

        Dim sb As New StringBuilder

        ' Any failure, such as a missing or locked file, yields "???" instead of an exception.
        Try
            Dim md5Provider As MD5CryptoServiceProvider = New MD5CryptoServiceProvider
            Dim fs As IO.FileStream = New FileStream(filepath, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)

            ' Calculate hash a.k.a checksum
            md5Provider.ComputeHash(fs)
            fs.Close()

            ' This is the checksum
            Dim hash As Byte() = md5Provider.Hash

            ' Build checksum-string
            For Each b As Byte In hash
                ' Two uppercase hex digits per byte, so the 16 MD5 bytes give 32 characters.
                sb.Append(String.Format("{0:X2}", b))
            Next
        Catch ex As Exception
            ' Uh oh
            sb.Append("???")
        End Try

        ' Return the checksum
        Return sb.ToString
    End Function

End Class
