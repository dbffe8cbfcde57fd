''' <summary>
''' Builds a fixed 8204-byte SysEx message. It places the start byte F0, three header bytes and five
''' command bytes first, then the raw payload from index 9. Two checksum bytes go at 8201–8202 and
''' the end byte F7 at 8203. The payload is copied before CalcChecksum runs, because CalcChecksum
''' reverses its array in place. It then XORs consecutive 16-bit words and returns the low two
''' bytes, high byte first. Errors are shown in a message box, and the partly filled buffer is
''' returned.
''' </summary>
Public Class clsSysEx
    Private sysStart As Byte = &HF0
    Private sysMid() As Byte = {&H0, &H0, &H7D}
    Private sysCmd() As Byte = {&H0, &HA, &H0, &H0, &H0}
    Private sysData() As Byte
    Private sysCheckSum() As Byte
    Private sysEnd As Byte = &HF7

    Public Function CreateIRSysEx(ByVal IRraw() As Byte) As Byte()
        Dim IRsysExFin(8203) As Byte

        Try
            IRsysExFin(0) = sysStart
            Array.Copy(sysMid, 0, IRsysExFin, 1, 3)
            Array.Copy(sysCmd, 0, IRsysExFin, 4, 5)
            Array.Copy(IRraw, 0, IRsysExFin, 9, IRraw.Length)
            Array.Copy(CalcChecksum(IRraw), 0, IRsysExFin, 8201, 2)
            IRsysExFin(8203) = sysEnd

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return IRsysExFin
    End Function

    Public Function CalcChecksum(ByVal b() As Byte) As Byte()
        Dim outBytes(1) As Byte
        Dim total As Long
        Try
            Array.Reverse(b)
            Dim i As Integer
            Dim temp As Integer
            For i = 0 To b.Length - 1 Step 2
                temp = BitConverter.ToInt16(b, i)
                total = total Xor temp
            Next i
            Dim tmp() As Byte = BitConverter.GetBytes(total)
            outBytes(0) = tmp(1)
            outBytes(1) = tmp(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return outBytes
    End Function
End Class
