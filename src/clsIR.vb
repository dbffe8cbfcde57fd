''' <summary>
''' Holds one file's name, checksum text and size as read-write properties over private fields, with
''' no checks on the values set.
''' </summary>
Public Class clsIR
    Private mChecksum As String
    Public Property Filename() As String
        Get
            Return mFilename
        End Get
        Set(ByVal Value As String)
            mFilename = Value
        End Set
    End Property
    Private mFilename As String

    Public Property Checksum() As String
        Get
            Return mChecksum
        End Get
        Set(ByVal Value As String)
            mChecksum = Value
        End Set
    End Property

    Public Property FileSize() As Integer
        Get
            Return mSize
        End Get
        Set(ByVal Value As Integer)
            mSize = Value
        End Set
    End Property
    Private mSize As Integer
End Class
