' A form that runs a bus master through the I8123W library in a fixed order: pick a slot and baud
' rate, initialize the master, add one node, read SDO entries from that node, then remove the node
' and shut down. The combo handlers set the form fields SLOT, BAUD, NODE and DelayTime, and every
' library call reuses them. Each button checks the returned code. A nonzero code shows a message
' box and leaves the controls unchanged, while zero enables the next step and locks the inputs
' that step depends on.
Imports I8123W_Net

Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These defaults match index 0 of each combo, and the node is index plus 1. The node combo
        ' stays disabled until the master is initialized.
        SLOT = 0
        BAUD = 0
        NODE = 1
        Combo_Slot.Enabled = True
        Combo_Baud.Enabled = True
        Combo_Node.Enabled = False
        Combo_Slot.SelectedIndex = 0
        Combo_Baud.SelectedIndex = 0
        Combo_Node.SelectedIndex = 0
        Btn_AddNode.Enabled = False
        Btn_AddNode.Visible = True
        Btn_Remove.Enabled = False

        Pal_SDO.Enabled = False
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' This runs on every close, whether or not initialization succeeded, and its return code
        ' is not checked.
        I8123W.I8123_ShutdownMaster(SLOT)
    End Sub

    Private Sub Combo_Slot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Slot.SelectedIndexChanged
        SLOT = Combo_Slot.SelectedIndex
    End Sub

    ''' <summary>
    ''' These fields are shared by all the handlers, so whatever each combo last set is what later
    ''' library calls receive.
    ''' </summary>
    Dim BAUD As Byte
    Dim SLOT As Byte
    Dim NODE As Byte
    Dim DelayTime As UInt16
    Dim ret As UInt16
    Dim errstr As String

    Private Sub Combo_Baud_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Baud.SelectedIndexChanged
        ' BAUD is the raw combo index and goes unchanged to InitMaster. DelayTime is derived here
        ' for AddNode, with lower rates getting larger values: index 2 gives 3 and index 6 gives
        ' 0. An index outside 0 to 7 leaves DelayTime as it was.
        BAUD = Combo_Baud.SelectedIndex
        Select Case BAUD
            Case 0      '10k
                DelayTime = 15
            Case 1      '20K
                DelayTime = 7
            Case 2      '50k
                DelayTime = 3
            Case 3, 4   '125k, 250k
                DelayTime = 1
            Case 5, 6, 7 '500k, 800k, 1000k
                DelayTime = 0
        End Select
    End Sub

    Private Sub Combo_Node_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_Node.SelectedIndexChanged
        ' Node numbers start at 1, so index 0 selects node 1.
        NODE = Combo_Node.SelectedIndex + 1
    End Sub

    Private Sub Btn_Initial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Initial.Click
        Dim debug As Byte = 0

        ret = I8123W.I8123_InitMaster(SLOT, debug, BAUD)
        If ret <> 0 Then
            errstr = "Initial Error, = " & Str(ret)
            MessageBox.Show(errstr)
        Else
            ' Slot and baud are locked because the shutdown, node and SDO calls keep using the
            ' values passed to InitMaster.
            Combo_Slot.Enabled = False
            Combo_Baud.Enabled = False
            Combo_Node.Enabled = True
            Btn_Initial.Enabled = False
            Btn_Initial.Visible = False
            Btn_Shutdown.Enabled = True
            Btn_AddNode.Enabled = True
            Btn_AddNode.Visible = True
        End If

    End Sub

    Private Sub Btn_Shutdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Shutdown.Click
        ret = I8123W.I8123_ShutdownMaster(SLOT)
        If ret <> 0 Then
            errstr = "Shutdown Error, = " & Str(ret)
            MessageBox.Show(errstr)
        Else
            Combo_Slot.Enabled = True
            Combo_Baud.Enabled = True
            Combo_Node.Enabled = False
            Btn_Initial.Enabled = True
            Btn_Initial.Visible = True
            Btn_Shutdown.Enabled = False
            Btn_AddNode.Enabled = False
            Btn_AddNode.Visible = True
            Btn_Remove.Enabled = False

            Pal_SDO.Enabled = False
        End If

    End Sub

    Private Sub Btn_AddNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_AddNode.Click
        ' DelayTime comes from the baud choice. The literals 1 and 200 are passed to the library
        ' as they are.
        ret = I8123W.I8123_AddNode(SLOT, NODE, 1, DelayTime, 200)


        If ret <> 0 Then
            errstr = "AddNode Error, = " & Str(ret)
            MessageBox.Show(errstr)
        Else
            ' Only one node is handled at a time. Hiding Add and locking the node combo keeps NODE
            ' fixed, so Remove and the SDO reads target the node that was added.
            Btn_AddNode.Enabled = False
            Btn_AddNode.Visible = False
            Btn_Remove.Enabled = True
            Combo_Node.Enabled = False

            Pal_SDO.Enabled = True
        End If
    End Sub

    Private Sub Btn_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Remove.Click
        ret = I8123W.I8123_RemoveNode(SLOT, NODE)
        If ret <> 0 Then
            errstr = "RemoveNode Error, = " & Str(ret)
            MessageBox.Show(errstr)
        Else
            Btn_Remove.Enabled = False
            Btn_AddNode.Enabled = True
            Btn_AddNode.Visible = True
            Combo_Node.Enabled = True

            Pal_SDO.Enabled = False
        End If
    End Sub

    Private Sub Btn_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Clear.Click
        List_SDOData.Items.Clear()
    End Sub

    Private Sub Btn_ReadSDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadSDO.Click
        Dim idx As Integer
        Dim index As UInt16
        Dim subindex As Byte
        Dim data(50) As Byte
        Dim datalen As UInt16
        Dim strdata As String

        index = Val("&H" & Text_Index.Text) And &HFFFF
        subindex = Val("&H" & Text_SubIndex.Text)
        ret = I8123W.I8123_SDOReadData(SLOT, NODE, index, subindex, datalen, data)
        ' Code 25 is not shown as an error. The entry is still listed with the bytes datalen
        ' reports and is tagged "Read Abort".
        If ret <> 0 And ret <> 25 Then
            errstr = "SDO Read Error, = " & Str(ret)
            MessageBox.Show(errstr)
        Else
            ' For example, index 1018, subindex 1 and datalen 2 with bytes 12 34 give "1018-01: 12
            ' 34 ".
            strdata = index.ToString("X4") & "-" & subindex.ToString("X2") & ": "
            ' data holds 51 bytes (indices 0 to 50); datalen sets how many of them are listed, none
            ' for an empty entry and at most the 51.
            For idx = 0 To Math.Min(datalen, data.Length) - 1
                strdata = strdata & data(idx).ToString("X2") & " "
            Next
            If ret = 25 Then
                strdata = strdata & ": Read Abort"
            End If
            List_SDOData.Items.Add(strdata)
        End If

    End Sub

    Private Sub Text_Index_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Index.TextChanged
        Dim tmp As UInt16

        ' Val with "&H" reads the text as hex and stops at the first non-hex character, so "1g"
        ' becomes 1 and is rewritten as "1". Leading zeros are dropped, so "0010" shows as "10".
        ' Val reads four hex digits as a signed 16-bit value (8000 as -32768); And &HFFFF keeps the
        ' low 16 bits, so 8000 to FFFF fit the UInt16.
        tmp = Val("&H" & Text_Index.Text) And &HFFFF
        ' Assigning Text raises this handler again. The normalized text parses to the same value,
        ' so the second pass writes the same text.
        Text_Index.Text = Hex(tmp)

        ' Assigning Text moves the caret to the start, so it is put back at the end to let typing
        ' continue.
        Text_Index.SelectionStart = Text_Index.TextLength
    End Sub

    Private Sub Text_SubIndex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_SubIndex.TextChanged
        Dim tmp As Byte

        ' The subindex text is normalized the same way, as a hex number held in a Byte.
        tmp = Val("&H" & Text_SubIndex.Text)
        Text_SubIndex.Text = Hex(tmp)

        Text_SubIndex.SelectionStart = Text_SubIndex.TextLength
    End Sub
End Class
