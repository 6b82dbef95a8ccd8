''' <summary>
''' Dialog that edits one setting chosen by SettKey; which register layout it reads and writes
''' depends on the setting's DecodeText (CombTrig, LogFun or LogBase).
''' </summary>
Public Class EditCombo3
    ''' <summary>
    ''' Must be set before the form is shown, since Load and every handler index MySettings.Settings
    ''' with it.
    ''' </summary>
    Public SettKey As String

    Private Sub EditCombo3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs before PrenosVrednosti, which replaces the label texts for LogBase.
        LoadResStrings(Me)
        PrenosVrednosti()
        ' Called after the lists are filled so the enabled state matches the loaded selection.
        OK_Button_Enabled()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim iTmpA As Long
        Select Case MySettings.Settings(SettKey).DecodeText
            Case "CombTrig"
                With MySettings.Settings(SettKey)
                    .Reg(1).New_ValueDec = 0                                             'brez AND, funkcije amaterske radio postaje niso trigered combinacije  
                    .Reg(2).New_ValueDec = CStr(Combo1.SelectedItem.Key)
                    .Reg(3).New_ValueDec = CStr(Combo3.SelectedItem.Key)
                End With
            Case "LogFun"
                With MySettings.Settings(SettKey)
                    .Reg(1).New_ValueDec = CStr(Combo2.SelectedItem.Key)
                    .Reg(2).New_ValueDec = 0                                             'brez FuncOut, da lahko vse logike vkljucujejo
                    .Reg(3).New_ValueDec = CStr(Combo1.SelectedItem.Key)                ' tudi grupo 
                    .Reg(4).New_ValueDec = CStr(Combo3.SelectedItem.Key)
                End With
            Case "LogBase"
                With MySettings.Settings(SettKey)
                    ' Packs signal in bits 0-9, instance in bits 10-17 and module from bit 18;
                    ' e.g. module 3, instance 5, signal 7 gives 786432 + 5120 + 7 = 791559.
                    iTmpA = Combo1.SelectedItem.key * (1024.0 * 256) + Combo2.SelectedItem.key * 1024.0 + Combo3.SelectedItem.key
                    ' 791559 And &HFFFF = 5127.
                    .Reg(1).New_ValueDec = iTmpA And &HFFFF                             'spodnji dve bajti
                    ' 791559 >> 16 = 12; NapolniComboLogBase splits these two registers back the
                    ' same way.
                    .Reg(2).New_ValueDec = iTmpA >> 16                                  'zgornji bajt z uporabo 3 bitov - prva berica je zadnji bit zgornjega bajta
                End With
        End Select
    End Sub

#Region "PRENOS VREDNOSTI NA OBRAZEC"
    '*****************************************************************************************************************************************
    '                           PRENOS VREDNOSTI NA OBRAZEC
    '*****************************************************************************************************************************************

    Private Sub PrenosVrednosti()
        ' Lists are rebuilt on every load, so items never accumulate between openings.
        Combo1.Items.Clear()           'prva tabela 
        Combo2.Items.Clear()           'druga tabela
        Combo3.Items.Clear()           'tretja tabela
        Dim cbxIt1 As ComboItem
        Dim cbxObj1 As Object
        Dim cbxIt2 As ComboItem
        Dim cbxObj2 As Object
        Select Case MySettings.Settings(SettKey).DecodeText
            Case "CombTrig"
                For Each cbxObj1 In MySMA.ComboSettings("cbx_TrgInp1")
                    cbxIt1 = DirectCast(cbxObj1.Value, ComboItem)    ' pretvorim v objekt
                    Combo1.Items.Add(cbxIt1)
                Next
                SetCombo(Combo1, MySettings.Settings(SettKey).Reg(2).New_ValueDec)
                For Each cbxObj2 In MySMA.ComboSettings("cbx_TrgInp2")
                    cbxIt2 = DirectCast(cbxObj2.Value, ComboItem)    ' pretvorim v objekt
                    Combo3.Items.Add(cbxIt2)
                Next
                SetCombo(Combo3, MySettings.Settings(SettKey).Reg(3).New_ValueDec)
                Combo2.Enabled = False          'namesto logicne operacije aktiviram IF (tabela s tabele 0 in prazno)
                cbxIt1 = New ComboItem(0, ResLang.GetString("Res01_00_IF"))
                Combo2.Items.Add(cbxIt1)
                SetCombo(Combo2, 0)
                ' A stored value that matched no item leaves the index at -1; fall back to the
                ' first item when there is one.
                If Combo1.SelectedIndex = -1 AndAlso Combo1.Items.Count > 0 Then
                    Combo1.SelectedIndex = 0
                End If
                If Combo2.SelectedIndex = -1 AndAlso Combo2.Items.Count > 0 Then
                    Combo2.SelectedIndex = 0
                End If
                'if there are no items do not select
                If Combo3.SelectedIndex = -1 Then
                    If Combo3.Items.Count > 0 Then
                        Combo3.SelectedIndex = 0
                    End If
                End If

            Case "LogFun"
                ' CByte throws OverflowException if Max is outside 0-255.
                Dim maxDec As Byte = CByte(MySettings.Settings(SettKey).Max)     'maksimalna funkcionalnost
                For Each cbxObj1 In MySMA.ComboSettings("cbx_LogFun")
                    cbxIt1 = DirectCast(cbxObj1.Value, ComboItem)    ' pretvorim v objekt
                    ' Only keys below Max are offered, in both input lists.
                    If cbxIt1.Key < maxDec Then
                        Combo1.Items.Add(cbxIt1)        ' v tabeli 1 je cel nabot funkcionalnosti
                        Combo3.Items.Add(cbxIt1)        'in v tabeli 3 
                    End If
                Next
                SetCombo(Combo1, MySettings.Settings(SettKey).Reg(3).New_ValueDec)
                SetCombo(Combo3, MySettings.Settings(SettKey).Reg(4).New_ValueDec)
                Combo2.Enabled = True           'aktiviram še tretjo tabelo za logicno operacijo - v njej je And ali Or
                For Each cbxObj2 In MySMA.ComboSettings("cbx_AndOr")
                    cbxIt2 = DirectCast(cbxObj2.Value, ComboItem)    ' pretvorim v objekt
                    Combo2.Items.Add(cbxIt2)
                Next
                SetCombo(Combo2, MySettings.Settings(SettKey).Reg(1).New_ValueDec)
                'if there are no items do not select
                If Combo1.SelectedIndex = -1 AndAlso Combo1.Items.Count > 0 Then
                    Combo1.SelectedIndex = 0
                End If
                If Combo2.SelectedIndex = -1 AndAlso Combo2.Items.Count > 0 Then
                    Combo2.SelectedIndex = 0
                End If
                If Combo3.SelectedIndex = -1 Then
                    If Combo3.Items.Count > 0 Then
                        Combo3.SelectedIndex = 0
                    End If
                End If

            Case "LogBase"
                Label1.Text = ResLang.GetString("Res50_Logic_Module")              'Tekst Modul
                Label2.Text = ResLang.GetString("Res50_Logic_Instance")            'Tekst Ciklus
                Label3.Text = ResLang.GetString("Res50_Logic_Signal")              'Tekst Signal
                NapolniComboLogBase()
        End Select
    End Sub
    Private Sub NapolniComboLogBase()
        Dim _sel1, _sel2, _sel3 As Int16
        Dim iTmp1, iTmp2 As Integer
        ' Reg(2) holds the upper part of the packed value and Reg(1) the lower 16 bits.
        iTmp1 = MySettings.Settings(SettKey).Reg(2).New_ValueDec    'Modul in vrsta primera cbx_TrgInp1
        iTmp2 = MySettings.Settings(SettKey).Reg(1).New_ValueDec    'Instance in signal primera cbx_TrgInp2
        ' With Reg(2) = 12 and Reg(1) = 5127: module 12 >> 2 = 3.
        _sel1 = iTmp1 >> 2                                          'biti 10,11,12,13,14,15
        ' (12 And 3) << 6 = 0, plus 5127 >> 10 = 5, giving instance 5.
        _sel2 = ((iTmp1 And 3) << 6) + (iTmp2 >> 10)                'biti 0,1 iz prvega reg in biti 0,1,2,3,4,5 iz drugega reg
        ' 5127 And 1023 = 7, the signal.
        _sel3 = iTmp2 And 1023                                      'biti 0-9

        ' Placeholder with key 0 comes first, so Combo1 always has at least one item.
        Dim cbxIt As New ComboItem(0, "-")
        Combo1.Items.Add(cbxIt)
        For Each pair As KeyValuePair(Of String, objFpcLogicModul) In MySMA.FpcLogicModules
            cbxIt = New ComboItem(pair.Key, pair.Value.Text)
            Combo1.Items.Add(cbxIt)
        Next
        ' Combo1_SelectedIndexChanged refills Combo2 and Combo3 whenever Combo1's selection
        ' changes, so those two are set only after Combo1.
        Funkcije.SetCombo(Combo1, _sel1)                                             ' prva tabela so moduli
        Funkcije.SetCombo(Combo2, _sel2)                                             ' druga tabela je instanca modula
        Funkcije.SetCombo(Combo3, _sel3)                                             ' tretja tabela je signal

    End Sub
    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged
        If MySettings.Settings(SettKey).DecodeText = "LogBase" Then               ' ce nastavljam logicno ze napisano funkcionalnost
            ' A key not found in FpcLogicModules leaves both dependent lists with a single "-"
            ' item.
            Dim key As String = Combo1.SelectedItem.Key                       'key modula
            Dim FpcCycleMax As Byte = 0
            If MySMA.FpcLogicModules.ContainsKey(key) Then
                FpcCycleMax = MySMA.FpcLogicModules(key).InstanceMax
            End If
            Combo2.Items.Clear()                                           'vsebina tabele 2 je instance modula
            If FpcCycleMax = 0 Then
                Combo2.Items.Add(New ComboItem(0, "-"))
            Else
                ' Lists 0 through InstanceMax inclusive, e.g. InstanceMax 3 gives four entries
                ' 0-3.
                For ix As Byte = 0 To FpcCycleMax
                    Combo2.Items.Add(New ComboItem(ix, CStr(ix)))
                Next
            End If
            ' Changing the module always resets the instance to the first entry.
            Combo2.SelectedIndex = 0
            Combo3.Items.Clear()
            If MySMA.FpcLogicModules.ContainsKey(key) Then
                For Each cbxIt1 As ComboItem In MySMA.FpcLogicModules(key).Signals
                    Combo3.Items.Add(cbxIt1)
                Next
            Else
                Combo3.Items.Add(New ComboItem(0, "-"))
            End If
            Combo3.SelectedIndex = 0
        Else
            OK_Button_Enabled()
        End If
    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' For LogBase the OK button keeps the state set on load.
        If MySettings.Settings(SettKey).DecodeText <> "LogBase" Then   ' ce nastavljam logicno ze napisano funkcionalnost
            OK_Button_Enabled()
        End If
    End Sub

    ''' <summary>
    ''' OK is disabled only for CombTrig with an item chosen in both lists and exactly one of the
    ''' two keys zero.
    ''' </summary>
    Private Sub OK_Button_Enabled()
        OK_Button.Enabled = True
        If MySettings.Settings(SettKey).DecodeText <> "CombTrig" Then Exit Sub
        If Combo1.SelectedIndex = -1 Or Combo3.SelectedIndex = -1 Then Exit Sub
        OK_Button.Enabled = False
        If Combo1.SelectedItem.Key = 0 And Combo3.SelectedItem.Key = 0 Then OK_Button.Enabled = True
        If Combo1.SelectedItem.Key > 0 And Combo3.SelectedItem.Key > 0 Then OK_Button.Enabled = True
    End Sub

#End Region


End Class
