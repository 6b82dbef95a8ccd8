Public Module Funkcije
    ''' <summary>
    ''' Selects the item whose Key equals Value; with none, the selection stays as it is.
    ''' </summary>
    Public Sub SetCombo(ByVal Combo As ComboBox, ByVal Value As Long)
        For i As Integer = 0 To Combo.Items.Count - 1
            If DirectCast(Combo.Items(i), ComboItem).Key = Value Then
                Combo.SelectedIndex = i
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the Text of each control, nested ones too, whose Tag names a string in ResLang.
    ''' </summary>
    Public Sub LoadResStrings(ByVal Parent As Control)
        For Each Ctl As Control In Parent.Controls
            If TypeOf Ctl.Tag Is String Then Ctl.Text = ResLang.GetString(Ctl.Tag)
            LoadResStrings(Ctl)
        Next
    End Sub

    ''' <summary>
    ''' Sets (State 1) or clears (State 0) bit Bit of Value.
    ''' </summary>
    Public Sub VkljuciBit(ByRef Value As Long, ByVal Bit As Integer, ByVal State As Short)
        If State = 1 Then
            Value = Value Or (1L << Bit)
        Else
            Value = Value And Not (1L << Bit)
        End If
    End Sub
End Module
