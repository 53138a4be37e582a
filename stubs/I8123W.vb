' Stand-in for the I8123W_Net library and the CANopen master module that it drives, which can't
' be had here. It holds only the members that Form1 calls, and answers from a bus file: bus.txt
' beside the program, or the file that the environment variable I8123W_BUS names. The file is read
' at each call that talks to the bus, so an edit shows at the next call. See README.md.
'
' Error codes, one a cause:
'    1  the slot doesn't hold the module
'    2  a master runs on that slot already
'    3  no master runs on that slot
'    4  the node is added already
'    5  the node doesn't answer: it isn't in the bus file, or the master's baud isn't the bus's
'    6  the node isn't added
'   25  SDO abort: the node lacks that entry

Public Class I8123W

    Const ErrNoModule As UInt16 = 1
    Const ErrMasterRunning As UInt16 = 2
    Const ErrNoMaster As UInt16 = 3
    Const ErrNodeAdded As UInt16 = 4
    Const ErrNoAnswer As UInt16 = 5
    Const ErrNodeNotAdded As UInt16 = 6
    Const ErrSDOAbort As UInt16 = 25

    Private Class Master
        Public Baud As Byte
        Public Nodes As New HashSet(Of Byte)
    End Class

    Private Class Bus
        Public Slot As Integer = -1
        Public Baud As Integer = -1
        ' Each node's entries, keyed by index * 256 + subindex.
        Public Entries As New Dictionary(Of Integer, Dictionary(Of Integer, Byte()))
    End Class

    ' The running masters, by slot.
    Private Shared ReadOnly Masters As New Dictionary(Of Byte, Master)

    Private Shared Function ReadBus() As Bus
        Dim busfile As String = Environment.GetEnvironmentVariable("I8123W_BUS")
        If String.IsNullOrEmpty(busfile) Then busfile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bus.txt")
        Dim bus As New Bus

        For Each line As String In File.ReadAllLines(busfile)
            Dim words() As String = line.Split("#"c)(0).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If words.Length = 0 Then Continue For
            Select Case words(0).ToLowerInvariant()
                Case "slot"
                    bus.Slot = CInt(words(1))
                Case "baud"
                    bus.Baud = CInt(words(1))
                Case Else
                    Dim node As Integer = CInt(words(0))
                    Dim data(words.Length - 4) As Byte
                    For idx As Integer = 3 To words.Length - 1
                        data(idx - 3) = Convert.ToByte(words(idx), 16)
                    Next
                    If Not bus.Entries.ContainsKey(node) Then bus.Entries(node) = New Dictionary(Of Integer, Byte())
                    bus.Entries(node)(Convert.ToInt32(words(1), 16) * 256 + Convert.ToInt32(words(2), 16)) = data
            End Select
        Next
        Return bus
    End Function

    Private Shared Function Answers(ByVal bus As Bus, ByVal Slot As Byte, ByVal Node As Byte) As Boolean
        Return Masters(Slot).Baud = bus.Baud AndAlso bus.Entries.ContainsKey(Node)
    End Function

    Private Shared Function Added(ByVal Slot As Byte, ByVal Node As Byte) As Boolean
        Return Masters.ContainsKey(Slot) AndAlso Masters(Slot).Nodes.Contains(Node)
    End Function

    Public Shared Function I8123_InitMaster(ByVal Slot As Byte, ByVal Debug As Byte, ByVal Baud As Byte) As UInt16
        If ReadBus().Slot <> Slot Then Return ErrNoModule
        If Masters.ContainsKey(Slot) Then Return ErrMasterRunning
        Masters(Slot) = New Master With {.Baud = Baud}
        Return 0
    End Function

    Public Shared Function I8123_ShutdownMaster(ByVal Slot As Byte) As UInt16
        If Not Masters.Remove(Slot) Then Return ErrNoMaster
        Return 0
    End Function

    ' Mode, DelayTime and Timeout are taken and not used.
    Public Shared Function I8123_AddNode(ByVal Slot As Byte, ByVal Node As Byte, ByVal Mode As Byte, ByVal DelayTime As UInt16, ByVal Timeout As UInt16) As UInt16
        If Not Masters.ContainsKey(Slot) Then Return ErrNoMaster
        If Added(Slot, Node) Then Return ErrNodeAdded
        If Not Answers(ReadBus(), Slot, Node) Then Return ErrNoAnswer
        Masters(Slot).Nodes.Add(Node)
        Return 0
    End Function

    Public Shared Function I8123_RemoveNode(ByVal Slot As Byte, ByVal Node As Byte) As UInt16
        If Not Added(Slot, Node) Then Return ErrNodeNotAdded
        Masters(Slot).Nodes.Remove(Node)
        Return 0
    End Function

    Public Shared Function I8123_SDOReadData(ByVal Slot As Byte, ByVal Node As Byte, ByVal Index As UInt16, ByVal SubIndex As Byte, ByRef DataLen As UInt16, ByVal Data() As Byte) As UInt16
        Dim ret As UInt16 = 0
        Dim entry() As Byte = Nothing

        If Not Added(Slot, Node) Then Return ErrNodeNotAdded
        Dim bus As Bus = ReadBus()
        If Not Answers(bus, Slot, Node) Then Return ErrNoAnswer
        If Not bus.Entries(Node).TryGetValue(CInt(Index) * 256 + SubIndex, entry) Then
            ' Abort code 06020000h, object does not exist, low byte first.
            entry = New Byte() {&H0, &H0, &H2, &H6}
            ret = ErrSDOAbort
        End If
        DataLen = Math.Min(entry.Length, Data.Length)
        Array.Copy(entry, Data, DataLen)
        Return ret
    End Function
End Class
