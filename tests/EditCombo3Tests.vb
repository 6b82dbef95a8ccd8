Public Class EditCombo3Tests
    Private Function Open(ByVal SettKey As String) As EditCombo3
        Dim Dialog As New EditCombo3
        Dialog.SettKey = SettKey
        Dialog.Show()
        Return Dialog
    End Function

    Public Sub New()
        Fill.Reset()
        AddList("cbx_TrgInp1", 0, 4)
        AddList("cbx_TrgInp2", 0, 4)
        AddList("cbx_LogFun", 0, 6)
        AddList("cbx_AndOr", 0, 2)
    End Sub

    <Fact>
    Public Sub CombTrigShowsStoredInputsAndWritesChosenOnes()
        AddSetting("TRG", "CombTrig", 9, 1, 2)
        Using Dialog = Open("TRG")
            Assert.Equal(1, Chosen(Dialog, "Combo1"))
            Assert.Equal(2, Chosen(Dialog, "Combo3"))
            Assert.False(Dialog.Controls("Combo2").Enabled)
            Assert.Equal("IF", Dialog.Controls("Combo2").Text)
            Choose(Dialog, "Combo1", 3)
            Choose(Dialog, "Combo3", 1)
            Click(Dialog, "OK_Button")
        End Using
        Assert.Equal("0 3 1", Regs("TRG"))
    End Sub
End Class
