''' <summary>
''' One test for each thing a player does, each through Form1's own buttons and menu items, then
''' the rules those rest on.
''' </summary>
Public Class GameTests

    <Fact>
    Sub StartOpensStageOneWithEveryButtonAndHint()
        ' Both starts begin from the same generator state, as two launches of the program do, and
        ' the later one comes a little later by the clock.
        Rnd(-1)
        ' Both forms stay open until their winners are compared. Winners reads Form1's private
        ' atari field through reflection.
        Dim earlier = Started()
        ' Rnd(-1) resets the generator the same way before each start. The winners can therefore
        ' differ only if the draw also depends on something that changes over the pause.
        Threading.Thread.Sleep(20)
        Rnd(-1)
        Dim form = Started()
        Assert.NotEqual(Winners(earlier), Winners(form))
        earlier.Close()
        Assert.Equal("Sollevex（OneShot）", form.Text)
        Assert.Equal("ステージ:1", Stage(form))
        ' Assert.Equal compares the two sequences element by element, so all ten numbered buttons
        ' must be visible at stage 1.
        Assert.Equal(Enumerable.Range(1, 10), Visible(form))
        For Each item In {form.ToolStripMenuItem2, form.AIToolStripMenuItem, form.HistoryToolStripMenuItem, form.OnceMoreToolStripMenuItem}
            Assert.True(item.Available, item.Text)
        Next
        form.Close()
    End Sub

    <Fact>
    Sub StartupCheckShowsEStartUnlessTheMarkerIsThere()
        ' Three cases are covered: no marker file, the exact marker text, and a different text.
        ' Only the exact marker skips the EStart dialog.
        For Each content In {Nothing, Marker, "E START"}
            If content Is Nothing Then File.Delete("ESTART.ini") Else WriteMarker(content)
            Dim form As New Form1
            Dim seen = Dialogs(Sub() form.Show())
            ' Dialogs reports a form that is not a message box by its type name. So the expected
            ' value is either an empty array or the single name EStart.
            Assert.Equal(If(content = Marker, {}, {"EStart"}), seen)
            Assert.Equal("ステージ:1", Stage(form))
            ' The file exists afterwards only when the test wrote it, so showing the form never
            ' creates it.
            Assert.Equal(content IsNot Nothing, File.Exists("ESTART.ini"))
            form.Close()
        Next
    End Sub

    <Fact>
    Sub WinnerMovesOnAndLoserStartsOver()
        Dim form = Started()
        ' Numbered finds the button by its control name, so the winner n of a round is clicked as
        ' Button n.
        Numbered(form, Winner(form, 1)).PerformClick()
        Assert.Equal("ステージ:2", Stage(form))
        Dim before = Winners(form)
        ' A wrong pick shows exactly one message, puts the status label back to stage 1 and draws
        ' new winners.
        Assert.Equal({"残念！"}, Dialogs(Sub() Numbered(form, Loser(form, 2)).PerformClick()))
        Assert.Equal("ステージ:1", Stage(form))
        Assert.NotEqual(before, Winners(form))
        form.Close()
    End Sub

    <Fact>
    Sub StartMenuBeginsANewGameWithEveryHint()
        Dim form = Started()
        Numbered(form, Winner(form, 1)).PerformClick()
        ' Running the hints inside Dialogs closes any messages they open, so PerformClick does not
        ' block.
        Dialogs(Sub()
                    form.ToolStripMenuItem2.PerformClick()
                    form.AIToolStripMenuItem.PerformClick()
                    form.HistoryToolStripMenuItem.PerformClick()
                    form.OnceMoreToolStripMenuItem.PerformClick()
                End Sub)
        Assert.False(form.ToolStripMenuItem2.Available Or form.AIToolStripMenuItem.Available Or
                     form.HistoryToolStripMenuItem.Available Or form.OnceMoreToolStripMenuItem.Available)
        ' Start puts the start text in the status label instead of a stage number. The next right
        ' pick still counts as round 1 and leads to stage 2.
        form.スタートToolStripMenuItem.PerformClick()
        Assert.Equal("スタート！！", Stage(form))
        Assert.True(form.ToolStripMenuItem2.Available And form.AIToolStripMenuItem.Available And
                    form.HistoryToolStripMenuItem.Available And form.OnceMoreToolStripMenuItem.Available)
        Assert.Equal(Enumerable.Range(1, 10), Visible(form))
        Numbered(form, Winner(form, 1)).PerformClick()
        Assert.Equal("ステージ:2", Stage(form))
        form.Close()
    End Sub

    <Fact>
    Sub SeventyPercentHidesThreeLosers()
        Dim form = Started()
        ' Hiding three of the ten buttons leaves seven, and round 1's winner is always among them.
        form.ToolStripMenuItem2.PerformClick()
        Assert.Equal(7, Visible(form).Length)
        Assert.Contains(Winner(form, 1), Visible(form))
        Assert.False(form.ToolStripMenuItem2.Available)
        form.Close()
    End Sub

    <Fact>
    Sub AiNamesTheWinnerAndTwoVisibleLosers()
        Dim form = Started()
        Dim seen = Dialogs(Sub() form.AIToolStripMenuItem.PerformClick())
        Assert.StartsWith("AIです！", seen.Single())
        ' Numbers splits on CR and commas and drops the first piece, the heading. What is left is
        ' the named numbers, which must be ascending, three distinct and include the winner.
        Dim shown = Numbers(seen.Single())
        Assert.Equal(shown.OrderBy(Function(n) n), shown)
        Assert.Equal(3, shown.Distinct().Count())
        Assert.Contains(Winner(form, 1), shown)
        Assert.False(form.AIToolStripMenuItem.Available)
        form.Close()
    End Sub

    <Fact>
    Sub HistoryListsTheClearedRoundsAfterRoundOne()
        Dim form = Started()
        ' With no round cleared, History opens nothing and stays available, so the hint is not
        ' used up.
        Assert.Empty(Dialogs(Sub() form.HistoryToolStripMenuItem.PerformClick()))
        Assert.True(form.HistoryToolStripMenuItem.Available)
        Dim first = Winner(form, 1), second = Winner(form, 2)
        Numbered(form, first).PerformClick()
        Numbered(form, second).PerformClick()
        ' The heading, a CR, and then each cleared round's winner in order, each followed by a
        ' comma.
        Assert.Equal({"履歴！" & vbCr & first & "," & second & ","}, Dialogs(Sub() form.HistoryToolStripMenuItem.PerformClick()))
        Assert.False(form.HistoryToolStripMenuItem.Available)
        form.Close()
    End Sub

    <Fact>
    Sub OnceMoreForgivesOneMissOnly()
        Dim form = Started()
        form.OnceMoreToolStripMenuItem.PerformClick()
        Assert.False(form.OnceMoreToolStripMenuItem.Available)
        Dim missed = Loser(form, 1)
        ' With the hint spent, one miss opens no message, hides only the missed button and keeps
        ' round 1.
        Assert.Empty(Dialogs(Sub() Numbered(form, missed).PerformClick()))
        Assert.Equal(Enumerable.Range(1, 10).Where(Function(n) n <> missed), Visible(form))
        Assert.Equal("ステージ:1", Stage(form))
        Numbered(form, Winner(form, 1)).PerformClick()
        ' The forgiveness covers only one miss. A second miss in a later round resets the game and
        ' shows all ten buttons again.
        Assert.Equal({"残念！"}, Dialogs(Sub() Numbered(form, Loser(form, 2)).PerformClick()))
        Assert.Equal(10, Visible(form).Length)
        form.Close()
    End Sub

    <Fact>
    Sub ClickTogglesTheWideWindow()
        Dim form = Started()
        form.Button11.PerformClick()
        Assert.Equal(1050, form.Width)
        form.Button11.PerformClick()
        Assert.Equal(620, form.Width)
        form.Close()
    End Sub

    <Fact>
    Sub ClearingRoundTenWritesCongIni()
        File.Delete("Cong.ini")
        Dim form = Started()
        Dim won = Winners(form)
        ' While the file can't be written the win is kept at round 10, and its button writes it later.
        Using File.Open("Cong.ini", FileMode.Create, FileAccess.Write, FileShare.None)
            ' Cong.ini is held open with FileShare.None while all ten winners are clicked, so
            ' writing it fails. The congratulation comes first, then the save failure.
            Dim refused = Dialogs(Sub()
                                      For Each n In won
                                          Numbered(form, n).PerformClick()
                                      Next
                                  End Sub)
            Assert.Equal("おめでとう！全問正解です。", refused(0))
            Assert.StartsWith("Cong.ini を保存できませんでした。", refused(1))
        End Using
        Assert.Equal("ステージ:10", Stage(form))
        ' Clicking round 10's winner again, now that the file is free, repeats the congratulation
        ' and writes the file.
        Assert.Equal({"おめでとう！全問正解です。"}, Dialogs(Sub() Numbered(form, won(9)).PerformClick()))
        ' Each line is trimmed of double quotes before it is compared.
        Dim lines = File.ReadAllLines("Cong.ini").Select(Function(l) l.Trim(Chr(34))).ToList()
        Assert.Equal("おめでとうございます。", lines(1))
        ' The timestamp line is found by its pattern. The ten lines after it pair each winner with
        ' itself in round order, for example a round 1 winner of 7 gives "7:7".
        Dim dated = lines.FindIndex(Function(l) Regex.IsMatch(l, "^\d{8} \d\d:\d\d:\d\d$"))
        Assert.Equal(Now.ToString("yyyyMMdd"), lines(dated).Substring(0, 8))
        Assert.Equal(won.Select(Function(n) n & ":" & n), lines.Skip(dated + 1).Take(10))
        ' The line after the ten pairs must match this twenty-character pattern.
        Assert.Matches("^[0-9][0-9A-Za-z]{3}[0-9][0-9A-Za-z]{15}$", lines(dated + 11))
        ' After the file is saved, the game restarts at stage 1 with a fresh draw.
        Assert.Equal("ステージ:1", Stage(form))
        Assert.NotEqual(won, Winners(form))
        form.Close()
    End Sub

    ''' <summary>Every way to a new game draws the winners as a permutation of 1 to 10.</summary>
    <Fact>
    Sub WinnersAreAPermutationAfterEveryNewGame()
        Dim form = Started()
        ' The loop alternates the two ways to a new game, Start on even passes and a lost pick on
        ' odd ones. It checks the permutation before each.
        For game = 1 To 20
            Assert.Equal(Enumerable.Range(1, 10), Winners(form).OrderBy(Function(n) n))
            If game Mod 2 = 0 Then
                form.スタートToolStripMenuItem.PerformClick()
            Else
                Dialogs(Sub() Numbered(form, Loser(form, 1)).PerformClick())
            End If
        Next
        form.Close()
    End Sub

    ''' <summary>Over many games, 70% never hides the winner and AI never offers a hidden button.</summary>
    <Fact>
    Sub HintsNeverGiveAwayOrHideTheWinner()
        Dim form = Started()
        For game = 1 To 30
            ' Each pass uses both hints on a fresh game, and Start at the end of the pass brings
            ' them back for the next one.
            form.ToolStripMenuItem2.PerformClick()
            Assert.Equal(7, Visible(form).Length)
            Assert.Contains(Winner(form, 1), Visible(form))
            Dim shown = Numbers(Dialogs(Sub() form.AIToolStripMenuItem.PerformClick()).Single())
            ' Every number the AI names must still be visible after the 70% hint has hidden three
            ' buttons.
            Assert.All(shown, Sub(n) Assert.Contains(n, Visible(form)))
            form.スタートToolStripMenuItem.PerformClick()
        Next
        form.Close()
    End Sub

End Class
