Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Class FormStartTests
    ''' <summary>
    ''' Expected standard-preset counts for kinds 0 to 9: five of each numbered kind and three
    ''' special cards, so 9 × 5 + 3 = 48 cards.
    ''' </summary>
    Shared ReadOnly Standard As Integer() = {5, 5, 5, 5, 5, 5, 5, 5, 5, 3}

    'The sound stand-in keeps the last file PlaySound was called with.
    <DllImport("winmm.dll")> Shared Function LastPlayed() As IntPtr
    End Function

    ''' <summary>
    ''' With the key removed, the start screen must fall back to the standard preset, the computer
    ''' opponent, sound on and a 2-second wait. It must then pick up Sound and GetTime written to
    ''' the key before the next start screen loads.
    ''' </summary>
    <Fact> Sub StartScreenOpensWithStandardCountsAndReadsSystemSettings()
        ClearRegistry()
        Dim start = StartScreen()
        Assert.True({start.Label1, start.Label2, start.Label3, start.Label4, start.Label5, start.Label6}.All(Function(l) l.Image IsNot Nothing))
        Assert.Equal("標準", start.ComboBox1.Text)
        Assert.Equal(Standard, Counts())
        Assert.Contains("壱の札--5枚", start.TextBox1.Text)
        Assert.Contains("特別札--3枚", start.TextBox2.Text)
        ' Button2 opens the preset editor. It stays disabled for the standard preset and is
        ' enabled once a stored preset is chosen.
        Assert.False(start.Button2.Enabled)
        Assert.Equal("人+コンピュータ", start.ListBox1.SelectedItem)
        Assert.True(ManAndCom)
        Assert.True(Sounds)
        ' 2000 is GetTimeRet with the default wait of 2, multiplied by 1000.
        Assert.Equal(2000, GetTimeRet())

        ' Both values are stored as strings, in the same form FormSystem's OK button writes them.
        Dim stored = Registry.CurrentUser.CreateSubKey(Key)
        stored.SetValue("Sound", "False")
        stored.SetValue("GetTime", "3")
        StartScreen()
        Assert.False(Sounds)
        ' A GetTime value of "3" read at load becomes 3 × 1000 = 3000 ms.
        Assert.Equal(3000, GetTimeRet())
    End Sub

    ''' <summary>
    ''' An empty Set1 key still yields preset 1's own counts. Each bad value stored under a preset
    ''' key raises a message box and resets the counts to standard.
    ''' </summary>
    <Fact> Sub PresetsLoadFromTheRegistryAndFaultyOnesFallBackToStandard()
        ClearRegistry()
        Dim start = StartScreen()
        start.ComboBox1.SelectedIndex = 1
        ' The built-in counts for preset 1 also total 48: 4 + 4 + 4 + 6 × 5 + 6.
        Assert.Equal({4, 4, 4, 5, 5, 5, 5, 5, 5, 6}, Counts())
        Assert.Contains("壱の札--4枚", start.TextBox1.Text)
        Assert.True(start.Button2.Enabled)

        ' Each case stores one value under a preset key. The first two are out-of-range numbers
        ' that give numbered "invalid value" messages, and the non-numeric string gives the
        ' read-error message. The key is not cleared between cases, so earlier bad values stay
        ' stored.
        Dim faults = {
            New With {.Preset = 2, .Name = "1", .Value = CObj(9), .Message = "読み込まれた値が不正です。設定を初期値に戻します。(1)"},
            New With {.Preset = 3, .Name = "9", .Value = CObj(250), .Message = "読み込まれた値が不正です。設定を初期値に戻します。(2)"},
            New With {.Preset = 1, .Name = "S", .Value = CObj("six"), .Message = "レジストリの読み込みエラーです。設定を初期値に戻します。"}}
        For Each fault In faults
            Registry.CurrentUser.CreateSubKey(Key & "\Set" & fault.Preset).SetValue(fault.Name, fault.Value)
            ' Going back to index 0 first makes the next assignment a real change, so the
            ' selection handler runs each time.
            start.ComboBox1.SelectedIndex = 0
            Dim text As String = Nothing
            ' The message box is modal, so Answer reads its text from inside the box's own loop
            ' before closing it.
            Answer(Sub() start.ComboBox1.SelectedIndex = fault.Preset, Sub(box) text = MessageText(box))
            Assert.Equal(fault.Message, text)
            Assert.Equal(Standard, Counts())
        Next
    End Sub

    ''' <summary>
    ''' Editing walks from kind 0 to the special kind with ButtonUp. Only Button3 on the last kind
    ''' writes the counts, and Button4 discards them.
    ''' </summary>
    <Fact> Sub SettingStepsThroughTheKindsAndSavesOnlyOnDone()
        ClearRegistry()
        Dim start = StartScreen()
        start.ComboBox1.SelectedIndex = 1
        Answer(Sub() start.Button2.PerformClick(),
               Sub(f)
                   Dim setting = DirectCast(f, FormSetting)
                   Assert.Equal("<　設定1　の設定>", setting.LblSign.Text)
                   Assert.Equal(4D, setting.SetNum1.Value)
                   setting.SetNum1.Value = 2
                   ' With the first kind set to 2, the remaining kinds share 48 − 2 = 46, which
                   ' Label1 shows.
                   Assert.Equal("弐～特:46枚", setting.Label1.Text)
                   setting.ButtonUp.PerformClick()
                   Assert.Equal(4D, setting.SetNum1.Value)
                   setting.SetNum1.Value = 47
                   ' On the second kind, 47 is held to the 46 left over after the first kind's 2.
                   Assert.Equal(46D, setting.SetNum1.Value)
                   setting.SetNum1.Value = 4
                   ' Eight ButtonUp clicks move from kind 1 to kind 9. Button3 stays disabled on
                   ' every kind before the last.
                   For kind = 3 To 10
                       Assert.False(setting.Button3.Enabled)
                       setting.ButtonUp.PerformClick()
                   Next
                   Assert.Equal("札名称：特別札価   値：20", setting.LabelSign.Text)
                   Assert.Equal("枚数変更不可", setting.Label1.Text)
                   ' The special count is not editable and takes the remainder: 48 − (2 + 4 + 4 +
                   ' 6 × 5) = 8.
                   Assert.Equal(8D, setting.SetNum1.Value)
                   Assert.False(setting.ButtonUp.Enabled)
                   Assert.True(setting.Button3.Enabled)
                   setting.Button3.PerformClick()
               End Sub)
        ' The saved preset still sums to 48: 2 + 4 + 4 + 30 + 8.
        Dim saved = {2, 4, 4, 5, 5, 5, 5, 5, 5, 8}
        Assert.Equal(saved, Counts())

        Answer(Sub() start.Button2.PerformClick(),
               Sub(f)
                   Dim setting = DirectCast(f, FormSetting)
                   setting.SetNum1.Value = 30
                   setting.Button4.PerformClick()
               End Sub)
        ' Button4 drops the edit to 30, leaving the saved counts in place.
        Assert.Equal(saved, Counts())

        ' Re-selecting preset 1 reloads it from the registry, which shows that Button3 stored the
        ' edits there.
        start.ComboBox1.SelectedIndex = 0
        start.ComboBox1.SelectedIndex = 1
        Assert.Equal(saved, Counts())
    End Sub

    ''' <summary>
    ''' Cancel must leave sound on and 2 seconds, while OK applies off and 3 seconds at once.
    ''' Resetting the module values afterwards proves the next start screen reads them back from the
    ''' registry.
    ''' </summary>
    <Fact> Sub SystemSettingsAreSavedOnOkAndReadAtTheNextStart()
        ClearRegistry()
        Dim start = StartScreen()
        For Each ok In {False, True}
            Answer(Sub() start.BtnSystem.PerformClick(),
                   Sub(f)
                       Dim system = DirectCast(f, FormSystem)
                       Assert.True(system.ChkSound.Checked)
                       ' FormSystem maps the current 2000 ms back to 2 seconds with integer
                       ' division.
                       Assert.True(system.RadioTime2.Checked)
                       system.ChkSound.Checked = False
                       system.RadioTime3.Checked = True
                       If ok Then system.BtnOK.PerformClick() Else system.BtnCancel.PerformClick()
                   End Sub)
            ' The Cancel pass leaves Sounds True, and the OK pass sets it False.
            Assert.Equal(Not ok, Sounds)
            Assert.Equal(If(ok, 3000, 2000), GetTimeRet())
        Next
        Sounds = True
        GetTime(2)
        StartScreen()
        Assert.False(Sounds)
        Assert.Equal(3000, GetTimeRet())
    End Sub

    <Fact> Sub VersionMenuOpensTheVersionWindow()
        Dim start = StartScreen()
        start.MenuItemInfo.PerformClick()
        ' The version window is not opened modally here, so it is looked up among the open forms
        ' after the click.
        Dim version = Application.OpenForms.OfType(Of FormVersion)().Single(Function(f) f.Visible)
        Assert.Equal("弐拾取り", version.LblName.Text)
        Assert.Equal(start.Label9.Text, version.LblCopyright.Text)
        version.BtnOK.PerformClick()
        Assert.False(version.Visible)
    End Sub

    ''' <summary>
    ''' Button2's click sound is recorded only when Sounds is True, and the file named is Button.wav
    ''' in the program folder.
    ''' </summary>
    <Fact> Sub ClicksPlayTheirSoundOnlyWhileSoundIsOn()
        ClearRegistry()
        Dim start = StartScreen()
        start.ComboBox1.SelectedIndex = 1
        For Each sound In {False, True}
            Sounds = sound
            ' Recording an empty name first means a click that plays nothing leaves an empty name
            ' to compare against.
            Form1.PlaySound("", 0, 0)
            Answer(Sub() start.Button2.PerformClick(), Sub(f) f.Close())
            Dim played = Marshal.PtrToStringAnsi(LastPlayed())
            Assert.Equal(If(sound, Folder & "Button.wav", ""), played)
        Next
        Assert.True(File.Exists(Folder & "Button.wav"))
    End Sub

    <Fact> Sub HelpMenuHandsTheShippedFileToTheViewer()
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
        Dim viewer = Path.Combine(dir, "viewer"), opened = Path.Combine(dir, "opened")
        ' The script writes its first argument to a temporary file and then renames it, so WaitFor
        ' only sees the file once its text is complete.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & ".tmp"" && mv """ & opened & ".tmp"" """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        ' Mono's help handling runs the program named in this variable with the help file's path.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        StartScreen().MenuItemHelp.PerformClick()
        WaitFor(Function() File.Exists(opened))
        Dim chm = File.ReadAllText(opened).Trim()
        Assert.Equal(Folder & "20TORIHelp.chm", chm)
        Assert.True(File.Exists(chm))
    End Sub

    ''' <summary>
    ''' Button1 hides the start screen and deals 24 cards face down on each side. Face-down cards
    ''' are the ones showing a hand cursor.
    ''' </summary>
    <Fact> Sub GameStartOpensTheBoardWithEveryCardFaceDown()
        Dim start = StartScreen()
        PlayOnBoard(start, Sub(board)
                               Assert.False(start.Visible)
                               Assert.Equal(24, FaceDown(board, True))
                               Assert.Equal(24, FaceDown(board, False))
                               Assert.Equal("ゲーム開始!!　自陣にある好きな札を選んでください。", board.StatusBar1.Text)
                           End Sub)
    End Sub
End Class
