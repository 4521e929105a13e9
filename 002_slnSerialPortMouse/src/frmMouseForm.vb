Partial Public Class frmMouseForm

    <System.STAThread()> Public Shared Sub Main()
        Application.Run(New frmMouseForm())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '***********************START Mouse Test*************************************
    Dim m_CommPort As New Rs232
    Dim m_bytCommData As Byte
    ''' <summary>
    ''' Upper bound 5 gives six slots, one per packet byte.
    ''' </summary>
    Dim m_bytCommArray(5) As Byte
    Dim m_intArrayRef As Integer
    '***********************END Mouse Test*************************************


    Private Sub frmMouseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        '***********************START Mouse Test*************************************
        Try


            'Open the serial port
            m_CommPort.Open(1, 1200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)

            'Enables the timer
            tmrReadCommPort.Enabled = True

        Catch ex As Exception
            ' The timer is enabled only after Open succeeds, so on failure the port is never
            ' polled.
            MsgBox("No Mouse")
        End Try
        '***********************End Mouse Test*************************************

    End Sub

    Private Sub displayMouse()
        ' Appends to the box, so the caller clears it first to show one packet.
        lblDisplay.Text = lblDisplay.Text & m_bytCommArray(0) & " - " & m_bytCommArray(1) & " - " & m_bytCommArray(2) & " - " _
        & m_bytCommArray(3) & " - " & m_bytCommArray(4) & " - " & m_bytCommArray(5)

    End Sub

    Private Sub tmrReadCommPort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReadCommPort.Tick
        'This timer is used to check the input buffer to see if information was
        'inputted to the rs232 port

        Try
            'If theres a byte inputted
            If m_CommPort.Read(1) <> -1 Then

                'Takes the input reading from the buffer and converts it,
                'then stores it to an arrray
                m_bytCommData = Convert.ToByte(m_CommPort.InputStreamString(0))
                ' m_intArrayRef stays within 0 to 5 here because it returns to 0 as soon as it
                ' reaches 6. A character above 255 makes Convert.ToByte throw first, so that
                ' byte is dropped without moving to the next slot.
                m_bytCommArray(m_intArrayRef) = m_bytCommData

                'The location to keep the string of bytes
                m_intArrayRef = m_intArrayRef + 1

                'If 6 bytes have been inputted, then display the info
                If m_intArrayRef = 6 Then
                    'Clear out display
                    Me.lblDisplay.Text = ""
                    'Display values
                    displayMouse()
                    'reinitialize array reference
                    m_intArrayRef = 0
                End If

            End If

        Catch ex As Exception
            lblStatus.Text = ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Only the text is cleared; m_intArrayRef keeps its value, so a half-collected packet
    ''' completes on the next bytes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.lblDisplay.Text = ""
    End Sub
End Class
