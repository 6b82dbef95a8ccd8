''' <summary>
''' Does a caller's part: fills the settings, opens the dialog for the setting key given as the
''' argument and, after OK, prints that setting's registers as key=value.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        ' AddList keys each list from its FirstKey upward, so these trigger inputs get keys 0 to
        ' 3, and the commands below start at 1.
        AddList("cbx_TrgInp1", 0, "None", "Start I>", "Start I>>", "Trip I>")
        AddList("cbx_TrgInp2", 0, "None", "Trip I>", "Trip I>>", "Trip Io>")
        AddList("cbx_LogFun", 0, "Off", "Function 1", "Function 2", "Function 3", "Function 4", "Function 5")
        AddList("cbx_AndOr", 0, "AND", "OR")
        AddList("cbx_DI_Comm", 1, "Open breaker", "Close breaker", "Reset")
        AddModule("1", "Timer", 3, "Output", "Running")
        AddModule("3", "Counter", 7, "Output", "Overflow", "Reset")

        ' Key 25 at position 3 makes the relay matrix show eight relay columns.
        MySettings.IO_Types.Items(3) = New ComboItem(25, "8 relays")
        AddInstance("I>", 1)
        AddInstance("I>>", 2)
        AddInstance("Io>", 3)
        AddInstance("Spare", 0)

        ' Register 2 holds the first trigger input and register 3 the second, here trigger input 1
        ' with the second left at 0.
        AddSetting("LOG_TRG", "CombTrig", 3).Reg("2").New_ValueDec = 1
        With AddSetting("LOG_FUN", "LogFun", 4)
            .Max = 4                            ' offers functions 0 to 3
            .Reg("1").New_ValueDec = 1          ' OR
            .Reg("3").New_ValueDec = 2
            .Reg("4").New_ValueDec = 3
        End With
        With AddSetting("LOG_BASE", "LogBase", 2)
            ' Worked: 12 * 65536 + 5122 = 791554, which is 3 << 18 plus 5 << 10 plus 2, so
            ' register 1 carries the low 16 bits and register 2 the rest.
            .Reg("1").New_ValueDec = 5122       ' module 3, instance 5, signal 2
            .Reg("2").New_ValueDec = 12
        End With
        With AddSetting("PF_DO_SRC", "", 6)
            .Action2 = "INS"
            ' Each relay takes two bits from the low end: &H19 gives relay 1 state 1, relay 2
            ' state 2 and relay 3 state 1.
            .Reg("1").New_ValueDec = &H19       ' I>: relay 1 latched, 2 non-latched, T assigned
        End With
        AddSetting("PF_DO_COMM", "", 6).Reg("3").New_ValueDec = &H13     ' command 2: relay 1 pulse, T assigned
        With AddSetting("PF_DO_LED", "", 6)
            .Action2 = "INS"
            .Action2_Flag = "LED"
            .Reg("2").New_ValueDec = &HC1       ' I>: relay 9 latched, 12 pulse
        End With
        AddSetting("PF_DO_CB", "", 1).Reg("1").New_ValueDec = 3

        ' With no argument args(0) throws, and the key must be one added above or the later lookup
        ' fails.
        Dim SettKey As String = args(0)
        Dim Result As DialogResult
        ' Only the PF_DO_ settings use the relay matrix; every other key goes to EditCombo3, which
        ' chooses its layout from DecodeText.
        If SettKey.StartsWith("PF_DO_") Then
            Dim Dialog As New EditFpcDigOut
            Dialog.SettKey = SettKey
            ' SettKey has to be set before the form is shown; ShowDialog returns only when the
            ' dialog closes.
            Result = Dialog.ShowDialog()
        Else
            Dim Dialog As New EditCombo3
            Dialog.SettKey = SettKey
            Result = Dialog.ShowDialog()
        End If
        If Result = DialogResult.OK Then
            ' Registers print in the order AddSetting added them, as decimal text.
            For Each Reg In MySettings.Settings(SettKey).Reg
                Console.WriteLine(Reg.Key & "=" & Reg.Value.New_ValueDec)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Keys are stored as strings in the dictionary and as integers in each ComboItem, and a
    ''' repeated Name replaces the earlier list.
    ''' </summary>
    Private Sub AddList(ByVal Name As String, ByVal FirstKey As Integer, ByVal ParamArray Texts As String())
        Dim List As New Dictionary(Of String, ComboItem)
        For i As Integer = 0 To Texts.Length - 1
            List.Add(CStr(FirstKey + i), New ComboItem(FirstKey + i, Texts(i)))
        Next
        MySMA.ComboSettings(Name) = List
    End Sub

    ''' <summary>
    ''' Signals are numbered from 0 in the given order, and that index is the signal value LogBase
    ''' packs.
    ''' </summary>
    Private Sub AddModule(ByVal Key As String, ByVal Text As String, ByVal InstanceMax As Byte, ByVal ParamArray Signals As String())
        Dim Modul As New objFpcLogicModul
        Modul.Text = Text
        Modul.InstanceMax = InstanceMax
        For Signal As Integer = 0 To Signals.Length - 1
            Modul.Signals.Add(New ComboItem(Signal, Signals(Signal)))
        Next
        MySMA.FpcLogicModules(Key) = Modul
    End Sub

    Private Sub AddInstance(ByVal Text As String, ByVal EnumNumber As Integer)
        Dim Instance As New objProtectionInstance
        Instance.Text = Text
        Instance.EnumNumber = EnumNumber
        MySettings.ProtectionInstances.Items(Text) = Instance
    End Sub

    ''' <summary>
    ''' The registers are keyed "1" to Registers and each starts at 0. The setting is returned so
    ''' the caller can set its registers, Max or Action2.
    ''' </summary>
    Private Function AddSetting(ByVal Key As String, ByVal DecodeText As String, ByVal Registers As Integer) As objSetting
        Dim Setting As New objSetting
        Setting.DecodeText = DecodeText
        For Reg As Integer = 1 To Registers
            Setting.Reg(CStr(Reg)) = New objRegister
        Next
        MySettings.Settings(Key) = Setting
        Return Setting
    End Function
End Module
