''' <summary>
''' Drives the EditCombo3 dialog on the CombTrig, LogFun and LogBase layouts and checks both what it
''' shows from the registers and what it writes back after OK. The constructor resets the globals
''' and fills the four choice lists the dialog reads, each keyed from 0. Each test then adds its own
''' setting, opens the dialog with Fill.Open, picks items by key and reads the registers back with
''' Regs.
''' </summary>
Public Class EditCombo3Tests
    Public Sub New()
        Fill.Reset()
        ' Only keys 0 to 3 exist, so a stored 9 matches no item.
        AddList("cbx_TrgInp1", 0, 4)
        AddList("cbx_TrgInp2", 0, 4)
        AddList("cbx_LogFun", 0, 6)
        AddList("cbx_AndOr", 0, 2)
    End Sub

    <Fact>
    Public Sub CombTrigShowsStoredInputsAndWritesChosenOnes()
        ' Register 2 feeds Combo1 and register 3 feeds Combo3; register 1's 9 is not shown.
        AddSetting("TRG", "CombTrig", 9, 1, 2)
        Using Dialog = Open(Of EditCombo3)("TRG")
            Assert.Equal(1, Chosen(Dialog, "Combo1"))
            Assert.Equal(2, Chosen(Dialog, "Combo3"))
            Assert.False(Dialog.Controls("Combo2").Enabled)
            Assert.Equal("IF", Dialog.Controls("Combo2").Text)
            Choose(Dialog, "Combo1", 3)
            Choose(Dialog, "Combo3", 1)
            Click(Dialog, "OK_Button")
        End Using
        ' Register 1 is written as 0, register 2 takes Combo1's 3 and register 3 takes Combo3's 1.
        Assert.Equal("0 3 1", Regs("TRG"))
    End Sub

    <Fact>
    Public Sub CombTrigFallsBackToFirstItemAndAllowsOkOnlyForBothZeroOrBothSet()
        ' Register 2's 9 is not a key of the list, so Combo1 keeps its first item, key 0.
        AddSetting("TRG", "CombTrig", 0, 9, 0)
        Using Dialog = Open(Of EditCombo3)("TRG")
            Dim OK As Control = Dialog.Controls("OK_Button")
            Assert.Equal(0, Chosen(Dialog, "Combo1"))
            Assert.True(OK.Enabled)
            ' With one input set and the other still 0, OK is disabled.
            Choose(Dialog, "Combo3", 2)
            Assert.False(OK.Enabled)
            Choose(Dialog, "Combo1", 1)
            Assert.True(OK.Enabled)
            Choose(Dialog, "Combo3", 0)
            Assert.False(OK.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LogFunOffersFunctionsBelowMaxAndWritesOperationAndFunctions()
        ' Max 4 cuts the six-item cbx_LogFun list down to keys 0 to 3.
        AddSetting("FUN", "LogFun", 1, 7, 2, 3).Max = 4
        Using Dialog = Open(Of EditCombo3)("FUN")
            Assert.Equal(4, DirectCast(Dialog.Controls("Combo1"), ComboBox).Items.Count)
            Assert.Equal(4, DirectCast(Dialog.Controls("Combo3"), ComboBox).Items.Count)
            Assert.True(Dialog.Controls("Combo2").Enabled)
            Assert.Equal(2, Chosen(Dialog, "Combo1"))
            Assert.Equal(3, Chosen(Dialog, "Combo3"))
            Assert.Equal(1, Chosen(Dialog, "Combo2"))
            Choose(Dialog, "Combo1", 1)
            Choose(Dialog, "Combo2", 0)
            Click(Dialog, "OK_Button")
        End Using
        ' Combo1's new 1 goes to register 3 and Combo3's 3 stays in register 4.
        Assert.Equal("0 0 1 3", Regs("FUN"))
    End Sub

    <Fact>
    Public Sub LogBaseUnpacksModuleInstanceSignalAndPacksThemBack()
        ' Module 3 gets instances 0 to 7 and signals 0 to 7, so both 5 and 7 can be chosen.
        AddModule("3", 7, 8)
        ' 12 * 65536 + 5127 = 791559: 791559 >> 18 gives module 3, and 5127 gives instance 5127 >>
        ' 10 = 5 and signal 5127 And 1023 = 7.
        AddSetting("BASE", "LogBase", 5127, 12)
        Using Dialog = Open(Of EditCombo3)("BASE")
            Assert.Equal("Module", Dialog.Controls("Label1").Text)
            Assert.Equal(3, Chosen(Dialog, "Combo1"))
            Assert.Equal(5, Chosen(Dialog, "Combo2"))
            Assert.Equal(7, Chosen(Dialog, "Combo3"))
            Click(Dialog, "OK_Button")
        End Using
        Assert.Equal("5127 12", Regs("BASE"))
    End Sub

    <Fact>
    Public Sub LogBaseModuleChangeRefillsInstancesAndSignals()
        ' InstanceMax 0 leaves the instance box showing "-", while module 2's 200 gives 201
        ' instances, 0 to 200.
        AddModule("1", 0, 2)
        AddModule("2", 200, 3)
        AddSetting("BASE", "LogBase", 0, 0)
        Using Dialog = Open(Of EditCombo3)("BASE")
            Dim Instances As ComboBox = Dialog.Controls("Combo2")
            Dim Signals As ComboBox = Dialog.Controls("Combo3")
            Assert.Equal("-", Instances.Text)
            Assert.Equal("-", Signals.Text)
            Choose(Dialog, "Combo1", 1)
            Assert.Equal("-", Instances.Text)
            ' The signal list is refilled from the chosen module's Signals.
            Assert.Equal(2, Signals.Items.Count)
            Choose(Dialog, "Combo1", 2)
            Assert.Equal(201, Instances.Items.Count)
            Assert.Equal(3, Signals.Items.Count)
            Choose(Dialog, "Combo2", 200)
            Choose(Dialog, "Combo3", 2)
            Click(Dialog, "OK_Button")
        End Using
        ' 2 << 18 + 200 << 10 + 2 = 729090: low 16 bits 8194, the rest 11.
        Assert.Equal("8194 11", Regs("BASE"))
    End Sub

    Private Sub AddModule(ByVal Key As String, ByVal InstanceMax As Byte, ByVal Signals As Integer)
        ' Module keys are numeric strings, so Combo1 items can be picked by the integer key.
        Dim Modul As New objFpcLogicModul With {.Text = "Module " & Key, .InstanceMax = InstanceMax}
        For Signal As Integer = 0 To Signals - 1
            Modul.Signals.Add(New ComboItem(Signal, "Signal " & Signal))
        Next
        MySMA.FpcLogicModules(Key) = Modul
    End Sub
End Class
