''' <summary>
''' A dialog that shows, for each row (a protection instance or a command), one cell per digital
''' output, and keeps two bits per cell in the registers of the setting named by SettKey, which must
''' be set before the form loads. On load OblikujTabelo builds the rows and columns and records
''' T_Column and LockedColumns, then PrenosVrednosti turns register bits into a code in each cell's
''' Tag. Clicking a cell opens PopupMnu, whose chosen item's Tag becomes the cell code.
''' OK_Button_Click packs the codes back into New_ValueDec. Codes 1 and 4 set the first bit of a
''' pair, 2 sets the second, 3 sets both and 0 sets none.
''' </summary>
Public Class EditFpcDigOut

    Public SettKey As String

    Private ClickedListItem As ListViewItem
    Private ListColumn As Byte
    Private LockedColumns As New List(Of Byte)
    Private T_Column As Byte

    ''' <summary>
    ''' OblikujTabelo has to run before PrenosVrednosti, because the rows and sub-items it creates
    ''' are what PrenosVrednosti fills.
    ''' </summary>
    Private Sub EditFpcDigOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadResStrings(Me)
        OblikujTabelo()
        PrenosVrednosti()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim LI As ListViewItem    'List1 listviewitem
        Dim C_Num As Integer      'Column number
        Dim DOBitNum As Byte   '1st bit 0; last bit (12instance) 11
        Dim DOBitPos As Byte      '0-15 bit pos
        Dim DOBit As Object   'array of Digital Output bits

        'on for 0-15 do reset
        For Each de As KeyValuePair(Of String, objRegister) In MySettings.Settings(SettKey).Reg
            ' Every register of the setting is zeroed first, so a cell left at code 0 ends up with
            ' both its bits cleared.
            de.Value.New_ValueDec = 0
        Next

        For Each LI In List1.Items
            ' Each row uses two registers, 2*Tag-1 and the next one. For example, Tag 3 uses
            ' register "5" for columns 0 to 7 and register "6" for columns 8 and up.
            DOBitNum = 2 * LI.Tag - 1
            For C_Num = 0 To List1.Columns.Count - 2    '(0-12), obravnavamo samo 12  - brez instance
                ' Each cell takes two adjacent bits. Column 9 gives position 18; the step at
                ' column 8 has already moved to the next register, and 18-16 gives bit 2.
                DOBitPos = 2 * C_Num
                If DOBitPos = 16 Then
                    DOBitNum += 1
                End If
                If DOBitPos >= 16 Then
                    DOBitPos -= 16
                End If

                DOBit = LI.SubItems(C_Num + 1).Tag
                ' Code 4 only marks the T column in the view. It is stored the same way as code 1.
                If DOBit = 4 Then DOBit = 1
                If DOBit = 1 Or DOBit = 3 Then
                    VkljuciBit(MySettings.Settings(SettKey).Reg(CStr(DOBitNum)).New_ValueDec, DOBitPos, 1S)
                End If

                If DOBit = 2 Or DOBit = 3 Then
                    ' The second bit of the pair, at position +1, is set for codes 2 and 3.
                    VkljuciBit(MySettings.Settings(SettKey).Reg(CStr(DOBitNum)).New_ValueDec, DOBitPos + 1, 1S) 'Nelatched na +1
                End If
            Next
        Next
    End Sub

    Private Sub PrenosVrednosti()
        'V tej proceduri  prenos vrednosti iz registra v TAB List1.Items.Add(list1.SubItems).Tag

        Dim LI As ListViewItem    'List1 listviewitem 'Class listitem inherits from base class properties
        Dim C_Num As Integer      'Column number (listview columns)
        Dim DOBitNum As Byte   '1st bit 0; last bit (12instance) 11
        Dim DOBitPos As Byte      '0-15 bit pos
        Dim DOBit As Byte   'array of Digital Output bits

        For Each LI In List1.Items
            ' This uses the same register and bit mapping as OK_Button_Click, so values that are
            ' read and then written land back in the same bits.
            DOBitNum = 2 * LI.Tag - 1
            For C_Num = 0 To List1.Columns.Count - 2    '(0-12), obravnavamo samo 12  - brez instance
                DOBitPos = 2 * C_Num
                If DOBitPos = 16 Then
                    DOBitNum += 1
                End If
                If DOBitPos >= 16 Then
                    DOBitPos -= 16
                End If
                ' Both bits of the pair are passed, so DOBit holds the value Decode_Bit builds
                ' from the two of them. That value is then used directly as the drawing and menu
                ' code.
                DOBit = DecodeSettMeas.Decode_Bit(MySettings.Settings(SettKey).Reg(CStr(DOBitNum)).New_ValueHex, DOBitPos, DOBitPos + 1)

                'funkciji Decode_Bit pripišem dva stanja v eno, da preberem oba bita, ki govorita o tem ali je izhod nastavljen kot Latch, Unlatch ali pa ni nastavljen
                'za izbiro Pulse sem se odločil enako kot za latch

                If C_Num = T_Column - 1 And DOBit = 1 Then DOBit = 4
                ' If T_Column is 0, C_Num never equals -1. In that case no cell is ever turned
                ' into code 4.
                LI.SubItems(C_Num + 1).Tag = DOBit
            Next
        Next
    End Sub

    Private Sub OblikujTabelo()

        List1.Items.Clear()
        T_Column = 0

        Dim SubItemCount As Byte
        ' The number of output columns is 6 by default, 12 for the LED flag, and 8 when the fourth
        ' IO type has key 25.
        SubItemCount = 6                                          'Disable Breaker.Number.Unlock (0305H)
        If MySettings.Settings(SettKey).Action2_Flag = "LED" Then
            SubItemCount = 12
        Else
            If MySettings.IO_Types.Items(3).Key = 25 Then     'DO=25.Disable VFD (0305H)
                SubItemCount = 8
            End If
        End If

        Dim ColumnWidth As Integer
        Dim c As Integer

        ' All columns except the first are removed, so calling this again does not stack extra
        ' columns.
        For c = List1.Columns.Count - 1 To 1 Step -1
            List1.Columns.Remove(List1.Columns(c))
        Next

        ' The remaining width is shared equally. For example, client 500, first column 120 and
        ' scrollbar 17 give (500-120-4-17)/6, about 59.8, which CInt rounds to 60.
        ColumnWidth = CInt((List1.ClientSize.Width - List1.Columns(0).Width - 4 - SystemInformation.VerticalScrollBarWidth) / SubItemCount)
        For c = 1 To SubItemCount
            List1.Columns.Add(c.ToString, ColumnWidth, HorizontalAlignment.Center)
        Next

        If MySettings.Settings(SettKey).Action2 = "INS" Then
            List1.Columns(0).Text = ResLang.GetString("Res37_FPC_DO_Instances")
            For Each de As KeyValuePair(Of String, objProtectionInstance) In MySettings.ProtectionInstances.Items
                ' Instances with EnumNumber 0 or less get no row. A row's Tag is what drives the
                ' register number in both transfer methods.
                If de.Value.EnumNumber > 0 Then
                    Dim lItem As New ListViewItem(de.Value.Text)
                    lItem.Tag = de.Value.EnumNumber
                    AddSubItems(lItem)
                End If
            Next
        Else
            'COMMAND
            List1.Columns(0).Text = ResLang.GetString("Res37_FPC_DO_Commands")
            For Each itm In MySMA.ComboSettings("cbx_DI_Comm")
                Dim lItem As New ListViewItem(itm.Value.ToString)
                lItem.Tag = itm.Key
                AddSubItems(lItem)
            Next
        End If

        If MySettings.Settings(SettKey).Action2_Flag <> "LED" Then
            LockedColumns.Clear()
            If MySettings.Settings.ContainsKey("PF_DO_CB") Then
                ' Each of these registers holds a column index. A value of 0 means no column, and
                ' a nonzero value must not exceed the column count, or Columns(CB) fails.
                Dim CB As Byte = MySettings.Settings("PF_DO_CB").Reg("1").New_ValueDec 'column
                If CB > 0 Then
                    ' The T column is always labelled and remembered, but it is locked only for
                    ' the PF_DO_SRC and PF_DO_SRP settings.
                    If SettKey = "PF_DO_SRC" Or SettKey = "PF_DO_SRP" Then LockedColumns.Add(CB) 'timed reclose; DT_Reclose controls the T operation
                    List1.Columns(CB).Text = ResLang.GetString("Res18_FpcDigOut_T")
                    T_Column = CB
                End If
            End If

            If MySettings.Settings.ContainsKey("PF_DO_CB1") Then
                Dim CB1 As Byte = MySettings.Settings("PF_DO_CB1").Reg("1").New_ValueDec 'column
                If CB1 > 0 Then
                    LockedColumns.Add(CB1)
                    List1.Columns(CB1).Text = ResLang.GetString("Res18_FpcDigOut_C1")
                End If
            End If

            If MySettings.Settings.ContainsKey("PF_DO_CB2") Then
                Dim CB2 As Byte = MySettings.Settings("PF_DO_CB2").Reg("1").New_ValueDec 'column
                If CB2 > 0 Then
                    LockedColumns.Add(CB2)
                    List1.Columns(CB2).Text = ResLang.GetString("Res18_FpcDigOut_C2")
                End If
            End If

            If MySettings.Settings.ContainsKey("PF_DO_CBR") Then
                Dim CBR As Byte = MySettings.Settings("PF_DO_CBR").Reg("1").New_ValueDec 'column
                If CBR > 0 Then
                    LockedColumns.Add(CBR)
                    List1.Columns(CBR).Text = ResLang.GetString("Res18_FpcDigOut_R")
                End If
            End If

            Dim D As Byte
            For D = 1 To SubItemCount
                If LockedColumns.Contains(D) Then
                    For Each LI As ListViewItem In List1.Items
                        ' UseItemStyleForSubItems must be False, or the sub-item BackColor is
                        ' ignored and the shading of locked columns would not show.
                        LI.UseItemStyleForSubItems = False
                        LI.SubItems(D).BackColor = Color.FromKnownColor(KnownColor.ControlLight)
                    Next
                End If
            Next
        End If

        For Each TsMItem As ToolStripItem In PopupMnu.Items
            ' The resource key is built from each menu item's Name, so the item names must match
            ' the resource names.
            TsMItem.Text = ResLang.GetString("Res18_FpcDigOut_" & TsMItem.Name)
        Next

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim S As ListViewItem
        Dim C As Integer
        For Each S In List1.Items
            For C = 0 To List1.Columns.Count - 2
                ' Setting every code to 0 clears the view only. The registers change only when
                ' OK_Button_Click runs.
                S.SubItems(C + 1).Tag = 0
            Next
        Next
        List1.Refresh()
    End Sub

    Private Sub AddSubItems(ByRef Item As ListViewItem)
        ' Column 0 is already covered by the item text, so the item ends up with one more sub-item
        ' than there are columns. That is why MouseUp stops its loop at Count-2.
        For i = 1 To List1.Columns.Count
            Item.SubItems.Add("")
        Next
        List1.Items.Add(Item)
    End Sub

    Private Sub List1_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles List1.DrawColumnHeader
        e.DrawDefault = True
    End Sub

    Private Sub List1_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles List1.DrawSubItem
        Dim ImgIndex As Byte
        Dim pt As Point

        ' Codes 1 to 4 pick image index 0 to 3. Any other Tag, including 0 or an unset one, uses
        ' default drawing.
        Select Case e.SubItem.Tag
            Case 1, 2, 3, 4
                e.DrawDefault = False
                e.DrawBackground()
                ImgIndex = e.SubItem.Tag - 1

                ' The image is centred on the assumption that it is 16 pixels wide. The cell text
                ' is drawn just to the right of it.
                pt = New Point(e.SubItem.Bounds.X + (e.SubItem.Bounds.Width - 16) / 2, e.SubItem.Bounds.Y)
                e.Graphics.DrawImage(ImageList1.Images(ImgIndex), pt)
                Using TextBrush As New SolidBrush(e.SubItem.ForeColor)
                    e.Graphics.DrawString(e.SubItem.Text, e.SubItem.Font, TextBrush, e.SubItem.Bounds.Location.X + ImageList1.Images(ImgIndex).Width, e.SubItem.Bounds.Location.Y)
                End Using
            Case Else
                e.DrawDefault = True
        End Select
    End Sub

    Private Sub List1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles List1.ItemSelectionChanged
        ' Selection is cancelled at once, so a row is never shown highlighted. Clicks are handled
        ' in MouseUp instead.
        e.Item.Selected = False
    End Sub

    Private Sub List1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseUp
        ClearSelection()
        ' The hit test uses x = 10, inside the first column, so the row is found wherever in it
        ' the click fell.
        ClickedListItem = List1.GetItemAt(10, e.Y)
        If IsNothing(ClickedListItem) Then Exit Sub

        ListColumn = 0
        If Not IsNothing(ClickedListItem) Then
            Dim i As Integer
            For i = 1 To ClickedListItem.SubItems.Count - 2
                ' A click outside every output cell leaves ListColumn at 0, and the handler stops.
                If ClickedListItem.SubItems(i).Bounds.Contains(e.Location) Then
                    ListColumn = CByte(i)
                End If
            Next
        End If

        If ListColumn = 0 Then Exit Sub
        If Not MySettings.Settings(SettKey).Action2_Flag = "LED" Then
            ' Locked columns are skipped only when the flag is not LED, because LockedColumns is
            ' rebuilt only in that case.
            If LockedColumns.Contains(ListColumn) Then Exit Sub
        End If

        ' The row is painted blue to mark it while the menu is open. ClearSelection removes this.
        ClickedListItem.ForeColor = Color.FromKnownColor(KnownColor.Blue)

        ' The T column offers only Assigned, and the other columns offer only Latched, NonLatched
        ' and Pulse.
        If ListColumn = T_Column Then
            PopupMnu.Items.Item("Latched").Visible = False
            PopupMnu.Items.Item("NonLatched").Visible = False
            PopupMnu.Items.Item("Pulse").Visible = False
            PopupMnu.Items.Item("Assigned").Visible = True
        Else
            PopupMnu.Items.Item("Latched").Visible = True
            PopupMnu.Items.Item("NonLatched").Visible = True
            PopupMnu.Items.Item("Pulse").Visible = True
            PopupMnu.Items.Item("Assigned").Visible = False
        End If
        PopupMnu.Show(Cursor.Position)
    End Sub


    Private Sub PopupMnu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PopupMnu.ItemClicked
        ' The chosen item's Tag becomes the cell's code, which DrawSubItem and OK_Button_Click
        ' then read.
        ClickedListItem.SubItems(ListColumn).Tag = e.ClickedItem.Tag ' Enable / Disable
        ' The cell Text switches between empty and a single space on each choice.
        If ClickedListItem.SubItems(ListColumn).Text = "" Then
            ClickedListItem.SubItems(ListColumn).Text = " "
        Else
            ClickedListItem.SubItems(ListColumn).Text = ""
        End If
        ClearSelection()
    End Sub

    Private Sub PopupMnu_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles PopupMnu.Closed
        ' The blue marking is also removed when the menu is dismissed without a choice.
        ClearSelection()
    End Sub

    Private Sub ClearSelection()
        Dim LI As ListViewItem
        For Each LI In List1.Items
            If Not LI.ForeColor = Color.FromKnownColor(KnownColor.WindowText) Then
                LI.ForeColor = Color.FromKnownColor(KnownColor.WindowText)
            End If
        Next
    End Sub
End Class
