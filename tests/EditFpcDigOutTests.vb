Imports System.Reflection

Public Class EditFpcDigOutTests
    ''' <summary>
    ''' Each test here starts from the same globals: an eight-relay card, three instances, three
    ''' commands and PF_DO_CB register 1 set to 3.
    ''' </summary>
    Public Sub New()
        Fill.Reset()
        MySettings.IO_Types.Items(3) = New ComboItem(25, "8 relays")
        AddInstance("I>", 1)
        AddInstance("Spare", 0)
        ' Spare has EnumNumber 0 and sits between the others, yet the rows show only I> then I>>.
        AddInstance("I>>", 2)
        AddList("cbx_DI_Comm", 1, 3)
        ' PF_DO_CB's first register decides which column is headed T; with 3 it is column 3.
        AddSetting("PF_DO_CB", "", 3)
    End Sub

    Private Sub AddInstance(ByVal Text As String, ByVal EnumNumber As Integer)
        MySettings.ProtectionInstances.Items(Text) = New objProtectionInstance With {.Text = Text, .EnumNumber = EnumNumber}
    End Sub

    Private Function List1(ByVal Dialog As Form) As ListView
        Return Dialog.Controls("List1")
    End Function

    ''' <summary>
    ''' The row's text and its cells' states, e.g. "I> 1 2 4 3 0 0 0 0".
    ''' </summary>
    Private Function Row(ByVal Dialog As Form, ByVal Index As Integer) As String
        ' Column 0 holds the row's name, and each relay cell keeps its state in its Tag.
        Dim Item As ListViewItem = List1(Dialog).Items(Index)
        Dim Text As String = Item.Text
        For Column As Integer = 1 To List1(Dialog).Columns.Count - 1
            Text &= " " & CStr(Item.SubItems(Column).Tag)
        Next
        Return Text
    End Function

    ''' <summary>
    ''' Releases the mouse over a cell, as a user does, and returns the popup that it opens.
    ''' </summary>
    Private Function ClickCell(ByVal Dialog As Form, ByVal Index As Integer, ByVal Column As Integer) As ContextMenuStrip
        Dim Cell As System.Drawing.Rectangle = List1(Dialog).Items(Index).SubItems(Column).Bounds
        ' The point is 2 pixels inside the cell, so the hit test lands on that cell.
        Dim Args As New MouseEventArgs(MouseButtons.Left, 1, Cell.X + 2, Cell.Y + 2, 0)
        ' OnMouseUp is protected, so reflection calls it as a real mouse release would.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(List1(Dialog), {Args})
        ' PopupMnu is not public and is read by reflection after the click has filled it.
        Return GetType(EditFpcDigOut).GetProperty("PopupMnu", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog)
    End Function

    ''' <summary>
    ''' Clicks a popup item as the mouse does: Mono's PerformClick does not raise the menu's ItemClicked.
    ''' </summary>
    Private Sub Pick(ByVal Popup As ContextMenuStrip, ByVal Item As String)
        Dim Args As New ToolStripItemClickedEventArgs(Popup.Items(Item))
        GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Popup, {Args})
    End Sub

    <Fact>
    Public Sub MatrixShowsRegistersTakesClicksAndWritesThemBack()
        ' Two registers per row: I> uses registers 1 and 2, I>> uses 3 and 4. 217 = &HD9 gives
        ' relays 1 to 4 the bit pairs 1, 2, 1, 3, and the T column's 1 shows as state 4.
        AddSetting("PF_DO_INS", "", 217, 0, 0, 0).Action2 = "INS"
        MySettings.Settings("PF_DO_CB").Reg("1").New_ValueDec = 3
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_INS")
            Assert.Equal(9, List1(Dialog).Columns.Count)
            Assert.Equal("T", List1(Dialog).Columns(3).Text)
            Assert.Equal("I> 1 2 4 3 0 0 0 0", Row(Dialog, 0))
            Assert.Equal("I>> 0 0 0 0 0 0 0 0", Row(Dialog, 1))
            Dim Popup = ClickCell(Dialog, 1, 1)
            Assert.False(Popup.Items("Assigned").Visible)
            ' Pulse is state 3.
            Pick(Popup, "Pulse")
            Popup = ClickCell(Dialog, 1, 3)
            Assert.False(Popup.Items("Pulse").Visible)
            Pick(Popup, "Assigned")
            Assert.Equal("I>> 3 0 4 0 0 0 0 0", Row(Dialog, 1))
            Click(Dialog, "OK_Button")
        End Using
        ' Register 3 = 19 = 3 (relay 1 pulse) + 1 << 4 (Assigned stored as 1 in the T column's
        ' bits).
        Assert.Equal("217 0 19 0", Regs("PF_DO_INS"))
    End Sub

    <Fact>
    Public Sub ColumnsFollowLedFlagAndIoTypeAndRowsFollowCommands()
        ' Key 24 gives six relay columns, seven with the name column.
        MySettings.IO_Types.Items(3) = New ComboItem(24, "6 relays")
        AddSetting("PF_DO_COMM", "", 0, 0, 0, 0, 0, 0)
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_COMM")
            Assert.Equal(7, List1(Dialog).Columns.Count)
            Assert.Equal("Commands", List1(Dialog).Columns(0).Text)
            ' Row text is the command's list text, which Fill.AddList makes "name key".
            Assert.Equal("cbx_DI_Comm 3 0 0 0 0 0 0", Row(Dialog, 2))
        End Using
        AddSetting("PF_DO_LED", "", 0, 0, 0, 0).Action2 = "INS"
        MySettings.Settings("PF_DO_LED").Action2_Flag = "LED"
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_LED")
            ' The LED flag gives twelve columns even with the six-relay card still fitted.
            Assert.Equal(13, List1(Dialog).Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LedRelaysNineToTwelveUseTheSecondRegister()
        ' Register 2 holds relays 9 to 12: &HC1 gives the bit pairs 1, 0, 0, 3.
        With AddSetting("PF_DO_LED", "", 0, &HC1, 0, 0)
            .Action2 = "INS"
            .Action2_Flag = "LED"
        End With
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_LED")
            Assert.Equal("I> 0 0 0 0 0 0 0 0 1 0 0 3", Row(Dialog, 0))
            Dim Popup = ClickCell(Dialog, 1, 10)
            Assert.Equal("Non latched", Popup.Items("NonLatched").Text)
            Pick(Popup, "NonLatched")
            Click(Dialog, "OK_Button")
        End Using
        ' NonLatched is 2 in relay 10's bits 2 to 3 of I>>'s second register, 2 << 2 = 8, and I>'s
        ' 193 is kept.
        Assert.Equal("0 193 0 8", Regs("PF_DO_LED"))
    End Sub

    <Fact>
    Public Sub LockedColumnTakesNoClick()
        AddSetting("PF_DO_SRC", "", 0, 0, 0, 0).Action2 = "INS"
        MySettings.Settings("PF_DO_CB").Reg("1").New_ValueDec = 2
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_SRC")
            ' With PF_DO_CB set to 2, a click on column 2 leaves the popup hidden.
            Assert.False(ClickCell(Dialog, 0, 2).Visible)
            Assert.True(ClickCell(Dialog, 0, 1).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ClearAllEmptiesEveryCell()
        ' Six registers hold two per command, for commands 1 to 3.
        AddSetting("PF_DO_COMM", "", 5, 0, 255, 0, 0, 0)
        Using Dialog = Open(Of EditFpcDigOut)("PF_DO_COMM")
            Click(Dialog, "btnClear")
            ' Clear sets every cell to 0 at once, and OK then writes 0 to all registers.
            Assert.Equal("cbx_DI_Comm 2 0 0 0 0 0 0 0 0", Row(Dialog, 1))
            Click(Dialog, "OK_Button")
        End Using
        Assert.Equal("0 0 0 0 0 0", Regs("PF_DO_COMM"))
    End Sub
End Class
