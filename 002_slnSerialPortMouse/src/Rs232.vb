''' <summary>
''' Serial port over System.IO.Ports.SerialPort, with what the mouse form uses.
''' </summary>
Public Class Rs232

    Public Enum DataParity
        Parity_None = IO.Ports.Parity.None
    End Enum

    Public Enum DataStopBit
        StopBit_1 = IO.Ports.StopBits.One
    End Enum

    Private m_Port As IO.Ports.SerialPort
    Private m_strInput As String = ""

    ''' <summary>
    ''' Opens port number port, named COM &amp; port; throws when it cannot be opened.
    ''' </summary>
    Public Sub Open(ByVal port As Integer, ByVal baudRate As Integer, ByVal dataBits As Integer, _
        ByVal parity As DataParity, ByVal stopBit As DataStopBit, ByVal bufferSize As Integer)
        m_Port = New IO.Ports.SerialPort("COM" & port, baudRate, parity, dataBits, stopBit)
        m_Port.ReadBufferSize = bufferSize
        m_Port.Open()
    End Sub

    ''' <summary>
    ''' Returns -1 at once when fewer than count bytes wait; else reads count bytes and returns
    ''' how many were read.
    ''' </summary>
    Public Function Read(ByVal count As Integer) As Integer
        If m_Port.BytesToRead < count Then Return -1
        Dim bytBuffer(count - 1) As Byte
        count = m_Port.Read(bytBuffer, 0, count)
        ' One character per byte, with the same code.
        m_strInput = Text.Encoding.GetEncoding(28591).GetString(bytBuffer, 0, count)
        Return count
    End Function

    ''' <summary>
    ''' Closes the port, if Open made it.
    ''' </summary>
    Public Sub Close()
        If Not m_Port Is Nothing Then m_Port.Close()
    End Sub

    ''' <summary>
    ''' The bytes of the last Read.
    ''' </summary>
    Public ReadOnly Property InputStreamString() As String
        Get
            Return m_strInput
        End Get
    End Property

End Class
