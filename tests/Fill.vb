<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Fills the program's globals as a caller does, anew for each test.
''' </summary>
Module Fill
    ''' <summary>
    ''' All tests share these globals, so every test class constructor calls Reset first; the
    ''' assembly attribute keeps tests from running in parallel.
    ''' </summary>
    Public Sub Reset()
        MySettings = New objSettings
        MySMA = New objSMA
    End Sub

    ''' <summary>
    ''' Keys run from FirstKey to FirstKey + Count - 1 with text "Name Key"; a Count of 0 gives an
    ''' empty list.
    ''' </summary>
    Public Sub AddList(ByVal Name As String, ByVal FirstKey As Integer, ByVal Count As Integer)
        Dim List As New Dictionary(Of String, ComboItem)
        For Key As Integer = FirstKey To FirstKey + Count - 1
            List.Add(CStr(Key), New ComboItem(Key, Name & " " & Key))
        Next
        MySMA.ComboSettings(Name) = List
    End Sub

    ''' <summary>
    ''' Values become registers "1" to "n" in order, each Long converted to the String property.
    ''' </summary>
    Public Function AddSetting(ByVal Key As String, ByVal DecodeText As String, ByVal ParamArray Values As Long()) As objSetting
        Dim Setting As New objSetting
        Setting.DecodeText = DecodeText
        For i As Integer = 0 To Values.Length - 1
            Setting.Reg(CStr(i + 1)) = New objRegister With {.New_ValueDec = Values(i)}
        Next
        MySettings.Settings(Key) = Setting
        Return Setting
    End Function

    Public Function Regs(ByVal Key As String) As String
        ' Values are joined with spaces in the dictionary's enumeration order.
        Return String.Join(" ", MySettings.Settings(Key).Reg.Values.Select(Function(r) r.New_ValueDec))
    End Function

    ''' <summary>
    ''' Opens a dialog on a setting as the program does: SettKey first, then the form is shown.
    ''' </summary>
    Public Function Open(Of T As {Form, New})(ByVal SettKey As String) As T
        ' Typed as Object so that late binding reaches SettKey, which Form does not have.
        Dim Dialog As Object = New T
        Dialog.SettKey = SettKey
        ' Show returns at once, unlike ShowDialog, so the test can drive the form; the caller
        ' disposes it with Using.
        Dialog.Show()
        Return Dialog
    End Function

    Public Sub Choose(ByVal Dialog As Form, ByVal Combo As String, ByVal Key As Integer)
        Dim Box As ComboBox = Dialog.Controls(Combo)
        ' First throws when no item has the key, so picking a missing choice fails the test.
        Box.SelectedItem = Box.Items.Cast(Of ComboItem).First(Function(i) i.Key = Key)
    End Sub

    Public Function Chosen(ByVal Dialog As Form, ByVal Combo As String) As Integer
        ' Key is read through late binding on SelectedItem and fails when nothing is selected.
        Return DirectCast(Dialog.Controls(Combo), ComboBox).SelectedItem.Key
    End Function

    Public Sub Click(ByVal Dialog As Form, ByVal Button As String)
        DirectCast(Dialog.Controls(Button), Button).PerformClick()
    End Sub
End Module
