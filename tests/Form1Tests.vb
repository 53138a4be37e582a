' Each test drives the program's own Form1 as a user would, against the I8123W_Net stand-in and a
' bus file of its own, and closes the form at the end, which shuts its master down.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own temporary bus file, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly BusFile As String = Path.GetTempFileName()
    Private Window As New Form1
    ''' <summary>
    ''' Counts every message box that Click closed during the test, so the assertions can check how
    ''' many errors the form has shown so far.
    ''' </summary>
    Private Messages As Integer

    Public Sub New()
        ' Only node 1 is on the bus, with three entries: 1000-00 with four bytes, 1008-00 with no
        ' bytes and 1018-01 with four bytes, so any other node gets error 5.
        WriteBus("1  1000 00  91 01 0F 00", "1  1008 00", "1  1018 01  78 56 34 12")
        Environment.SetEnvironmentVariable("I8123W_BUS", BusFile)
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Close()
        File.Delete(BusFile)
    End Sub

    ' The module sits in slot 2 and the bus runs at baud code 4 (250 kbps).
    Private Sub WriteBus(ByVal ParamArray entries() As String)
        ' Called with no entries, it leaves only the slot and baud lines, and node 1 stops
        ' answering.
        File.WriteAllLines(BusFile, {"slot 2", "baud 4"}.Concat(entries))
    End Sub

    ' Clicks the button; a timer counts and closes each message box that the click opens.
    Private Sub Click(ByVal button As Button)
        ' A message box blocks PerformClick in its own modal loop, and that loop still runs this
        ' timer's Tick, so the box is counted and closed and the click can return.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' ToList takes a copy first, because closing a form changes
                                   ' Application.OpenForms during the loop.
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Window).ToList()
                                       Messages += 1
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            button.PerformClick()
        Finally
            ' Disposing stops the timer, so it can't close or count forms after the click has
            ' returned.
            timer.Dispose()
        End Try
    End Sub

    Private Sub InitMaster()
        ' These indexes are chosen to match the bus file's slot 2 and baud 4.
        Window.Combo_Slot.SelectedIndex = 2
        Window.Combo_Baud.SelectedIndex = 4
        Click(Window.Btn_Initial)
    End Sub

    Private Sub AddNode(ByVal node As Integer)
        ' The node list starts at node 1, so node n is at index n - 1.
        Window.Combo_Node.SelectedIndex = node - 1
        Click(Window.Btn_AddNode)
    End Sub

    Private Sub ReadSDO(ByVal index As String, ByVal subindex As String)
        Window.Text_Index.Text = index
        Window.Text_SubIndex.Text = subindex
        Click(Window.Btn_ReadSDO)
    End Sub

    <Fact>
    Public Sub InitialMaster_LocksSlotAndBaud_OrShowsErrorOnSlotWithoutModule()
        ' Slot index 3 is not the module's slot, so initialising fails with error 1 and one
        ' message.
        Window.Combo_Slot.SelectedIndex = 3
        Click(Window.Btn_Initial)
        Assert.Equal(1, Messages)
        Assert.True(Window.Combo_Slot.Enabled)
        Assert.False(Window.Btn_AddNode.Enabled)

        InitMaster()
        ' The count is still 1, so the second initialisation opened no message box.
        Assert.Equal(1, Messages)
        Assert.False(Window.Combo_Slot.Enabled Or Window.Combo_Baud.Enabled Or Window.Btn_Initial.Visible)
        Assert.True(Window.Combo_Node.Enabled And Window.Btn_AddNode.Enabled And Window.Btn_Shutdown.Enabled)
    End Sub

    <Fact>
    Public Sub Shutdown_ReturnsToStart_AndMasterStartsAgain()
        InitMaster()
        AddNode(1)
        Click(Window.Btn_Shutdown)
        Assert.True(Window.Combo_Slot.Enabled And Window.Combo_Baud.Enabled And Window.Btn_Initial.Visible And Window.Btn_AddNode.Visible)
        Assert.False(Window.Combo_Node.Enabled Or Window.Btn_AddNode.Enabled Or Window.Btn_Remove.Enabled Or Window.Pal_SDO.Enabled)

        InitMaster()
        Assert.Equal(0, Messages)
        Assert.False(Window.Btn_Initial.Visible)
    End Sub

    <Fact>
    Public Sub AddNode_OpensSdoPanel_OrShowsErrorForNodeOffTheBus()
        InitMaster()
        ' Node 3 is not in the bus file, so adding it fails with error 5.
        AddNode(3)
        Assert.Equal(1, Messages)
        Assert.True(Window.Btn_AddNode.Visible)
        Assert.False(Window.Pal_SDO.Enabled)

        AddNode(1)
        Assert.Equal(1, Messages)
        Assert.False(Window.Btn_AddNode.Visible Or Window.Combo_Node.Enabled)
        Assert.True(Window.Btn_Remove.Enabled And Window.Pal_SDO.Enabled)
    End Sub

    <Fact>
    Public Sub RemoveNode_ClosesSdoPanel()
        InitMaster()
        AddNode(1)
        Click(Window.Btn_Remove)
        Assert.Equal(0, Messages)
        Assert.False(Window.Pal_SDO.Enabled Or Window.Btn_Remove.Enabled)
        Assert.True(Window.Btn_AddNode.Visible And Window.Btn_AddNode.Enabled And Window.Combo_Node.Enabled)
    End Sub

    <Fact>
    Public Sub ReadSDO_ListsTheEntrysBytes()
        InitMaster()
        AddNode(1)
        ReadSDO("1018", "1")
        ReadSDO("1008", "0")
        ' Each byte is followed by a space, and the empty entry 1008-00 leaves nothing after the
        ' colon.
        Assert.Equal({"1018-01: 78 56 34 12 ", "1008-00: "}, Window.List_SDOData.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ReadSDO_ListsAbort_OrShowsErrorWhenNodeIsGone()
        InitMaster()
        AddNode(1)
        ReadSDO("2000", "0")
        ' Node 1 is gone from the bus, so the next read fails with error 5 and shows a message box
        ' instead of adding a line to the list.
        WriteBus()
        ReadSDO("1000", "0")
        Assert.Equal({"2000-00: 00 00 02 06 : Read Abort"}, Window.List_SDOData.Items.Cast(Of String))
        Assert.Equal(1, Messages)
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheList()
        InitMaster()
        AddNode(1)
        ReadSDO("1000", "0")
        Click(Window.Btn_Clear)
        Assert.Empty(Window.List_SDOData.Items)
    End Sub

    <Fact>
    Public Sub IndexBoxes_KeepHex()
        ' The boxes keep only hex digits, drop leading zeros and show an empty entry as 0.
        Window.Text_Index.Text = "1g"
        Window.Text_SubIndex.Text = "1g"
        Assert.Equal({"1", "1"}, {Window.Text_Index.Text, Window.Text_SubIndex.Text})
        Window.Text_Index.Text = "0010"
        Assert.Equal("10", Window.Text_Index.Text)
        Window.Text_Index.Text = ""
        Assert.Equal("0", Window.Text_Index.Text)
    End Sub

    <Fact>
    Public Sub IndexFrom8000ToFFFF_StaysAsTyped_AndIsRead()
        WriteBus("1  FFFF 00  01")
        InitMaster()
        AddNode(1)
        ReadSDO("FFFF", "0")
        Assert.Equal("FFFF", Window.Text_Index.Text)
        Assert.Equal({"FFFF-00: 01 "}, Window.List_SDOData.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ClosingTheWindow_ShutsTheMasterDown()
        InitMaster()
        ' Masters are shared across forms, so a second master on slot 2 would fail with error 2
        ' unless closing the form shut the first one down.
        Window.Close()
        Window = New Form1
        Window.Show()
        InitMaster()
        Assert.Equal(0, Messages)
        Assert.False(Window.Btn_Initial.Visible)
    End Sub
End Class
