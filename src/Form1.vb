''' <summary>
''' Runs a ten-stage guessing game on a form in which each stage has one winning button among ten.
''' INI draws the winners for all stages up front as a permutation of 1 to 10 and stores them in
''' atari. A correct click records the hit and moves on through INI2. A wrong click resets the whole
''' game through INI, unless the once-more lifeline is armed. Clearing stage 10 reaches cong, which
''' writes Cong.ini with the results and a code from MakePASSWARD. The three lifelines and the
''' history view each hide their own menu item after use, so they work once per game until INI shows
''' them again.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Current stage, 1 to 10, and the row used in atari. INI2 raises it after each hit, and
    ''' reaching 11 ends the game.
    ''' </summary>
    Dim cIndex As Integer = 1
    ''' <summary>
    ''' 0 while the form is narrow and 1 while it is wide. Button11 flips it together with the form
    ''' width.
    ''' </summary>
    Dim mesize As Integer = 0
    ''' <summary>
    ''' 1 while the once-more lifeline is armed. The next wrong click then only hides that button
    ''' and sets this back to 0 instead of restarting.
    ''' </summary>
    Dim onceMore As Integer = 0
    ''' <summary>
    ''' Rows 1 to 10 are stages, and row 0 is unused. Column 1 holds the winning button number as
    ''' text. Column 2 holds the number actually hit, and is filled only for stages already cleared.
    ''' </summary>
    Dim atari(10, 2) As String


    ''' <summary>
    ''' Reads the first field of ESTART.ini and compares it with the expected marker text. On a
    ''' match it returns "Not"; otherwise it shows the EStart dialog and returns "Install". The
    ''' handler closes the file and resumes at the next statement, so a missing or unreadable file
    ''' leaves strTEMP empty and also shows the dialog.
    ''' </summary>
    Private Function ESTARTF() As String

        Dim intFileNo As Integer
        Dim strTEMP As String
        Dim ext As String = ""

        intFileNo = FreeFile()

        strTEMP = ""

        On Error GoTo ErrorHandler
        FileOpen(intFileNo, ("ESTART.ini"), OpenMode.Input)
        Input(intFileNo, strTEMP)
        If strTEMP <> "E START アプリ" Then
            Dim st As New EStart
            st.ShowDialog()
            ext = "Install"
        Else

            ext = "Not"
        End If
        FileClose(intFileNo)
        Return ext
ErrorHandler:
        FileClose(intFileNo)
        Resume Next
    End Function

    ''' <summary>
    ''' Starts a fresh game: stage 1, all lifeline menus and buttons visible, the once-more flag
    ''' cleared, and a new set of winners drawn.
    ''' </summary>
    Private Sub INI()
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim n As String = ""
        cIndex = 1
        mesize = 0
        onceMore = 0
        ToolStripStatusLabel1.Text = "ステージ:1"
        ToolStripMenuItem2.Visible = True
        AIToolStripMenuItem.Visible = True
        HistoryToolStripMenuItem.Visible = True
        OnceMoreToolStripMenuItem.Visible = True
        TextBox1.Text = ""
        ' Draws each stage's winner so that no two stages share one. The Do loop compares n with
        ' every row from i down to 1, and on any match it draws again and rescans from i. Row i
        ' was just cleared, so it never matches itself. By stage 10 only one value is left, so
        ' draws repeat until that value appears.
        For i = 1 To 10
            atari(i, 1) = ""
            atari(i, 2) = ""
            j = i
            ' n is a String, so the winner is stored as text such as "7", which the button
            ' handlers compare against string literals.
            n = Int(Rnd() * 10) + 1
            Do
                If atari(j, 1) = n Then
                    n = Int(Rnd() * 10) + 1
                    j = i + 1
                End If
                j = j - 1
            Loop Until j < 1
            atari(i, 1) = n
        Next
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button5.Visible = True
        Button6.Visible = True
        Button7.Visible = True
        Button8.Visible = True
        Button9.Visible = True
        Button10.Visible = True

    End Sub

    ''' <summary>
    ''' Advances after a correct click. At stage 11 it hands over to cong and skips the rest.
    ''' Otherwise it shows the new stage and restores buttons hidden by lifelines or forgiven
    ''' misses.
    ''' </summary>
    Private Sub INI2()
        cIndex += 1
        If cIndex = 11 Then
            cong()
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "ステージ:" & cIndex
        Button1.Visible = True
        Button2.Visible = True
        Button3.Visible = True
        Button4.Visible = True
        Button5.Visible = True
        Button6.Visible = True
        Button7.Visible = True
        Button8.Visible = True
        Button9.Visible = True
        Button10.Visible = True


    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ESTARTF()
        ' Seeds Rnd from the system timer before INI draws the winners, so each launch gets a
        ' different set.
        Randomize()
        INI()
    End Sub
    Private Sub スタートToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles スタートToolStripMenuItem.Click
        ' Restarts the game at any point. The status label set by INI is then replaced with the
        ' start message.
        INI()
        ToolStripStatusLabel1.Text = "スタート！！"


    End Sub

    ''' <summary>
    ''' All ten button handlers follow this pattern and differ only in the number compared. A hit
    ''' stores the number in column 2 and advances. A miss either spends the armed once-more
    ''' lifeline by hiding this button, or announces the miss and restarts from stage 1 with new
    ''' winners.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If atari(cIndex, 1) = "1" Then
            atari(cIndex, 2) = "1"
            INI2()
        Else
            If onceMore = 1 Then
                Button1.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If

        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If atari(cIndex, 1) = "2" Then
            atari(cIndex, 2) = "2"
            INI2()
        Else
            If onceMore = 1 Then
                Button2.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If

        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If atari(cIndex, 1) = "3" Then
            atari(cIndex, 2) = "3"
            INI2()
        Else
            If onceMore = 1 Then
                Button3.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If

        End If


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If atari(cIndex, 1) = "4" Then
            atari(cIndex, 2) = "4"
            INI2()
        Else
            If onceMore = 1 Then
                Button4.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If atari(cIndex, 1) = "5" Then
            atari(cIndex, 2) = "5"
            INI2()
        Else
            If onceMore = 1 Then
                Button5.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If atari(cIndex, 1) = "6" Then
            atari(cIndex, 2) = "6"
            INI2()
        Else
            If onceMore = 1 Then
                Button6.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If atari(cIndex, 1) = "7" Then
            atari(cIndex, 2) = "7"
            INI2()
        Else
            If onceMore = 1 Then
                Button7.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If


    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If atari(cIndex, 1) = "8" Then
            atari(cIndex, 2) = "8"
            INI2()
        Else
            If onceMore = 1 Then
                Button8.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If atari(cIndex, 1) = "9" Then
            atari(cIndex, 2) = "9"
            INI2()
        Else
            If onceMore = 1 Then
                Button9.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If
        End If


    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' The comparison is with the two-character text "10", which is how INI stores that number.
        If atari(cIndex, 1) = "10" Then
            atari(cIndex, 2) = "10"
            INI2()

        Else
            If onceMore = 1 Then
                Button10.Visible = False
                onceMore = 0
            Else
                MsgBox("残念！")
                INI()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Hides three distinct buttons that are not this stage's winner, then hides its own menu item
    ''' until the next INI.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer = 0
        Dim a As Integer = 1
        Dim ch(3) As Integer
        ch(1) = 0
        ch(2) = 0
        ch(3) = 0
        ' i holds the winner as an integer, converted from the text in atari.
        i = atari(cIndex, 1)
        For a = 1 To 3
            ch(a) = 0
            Do
                ' A draw equal to the winner repeats. A duplicate of an earlier pick is
                ' overwritten with the winner, so the Until test fails and the draw repeats too.
                ' For example, with winner 4 and ch(1)=7, a second draw of 7 becomes 4 and is
                ' drawn again.
                ch(a) = Int(Rnd() * 10) + 1
                If a = 2 And ch(1) = ch(2) Then
                    ch(2) = i
                End If
                If a = 3 And (ch(3) = ch(2) Or ch(3) = ch(1)) Then
                    ch(3) = i
                End If
            Loop Until ch(a) <> i
            Select Case ch(a)
                Case 1

                    Button1.Visible = False
                Case 2
                    Button2.Visible = False
                Case 3
                    Button3.Visible = False
                Case 4
                    Button4.Visible = False
                Case 5
                    Button5.Visible = False
                Case 6
                    Button6.Visible = False
                Case 7
                    Button7.Visible = False
                Case 8
                    Button8.Visible = False
                Case 9
                    Button9.Visible = False
                Case 10
                    Button10.Visible = False

            End Select

        Next
        ToolStripMenuItem2.Visible = False

    End Sub

    ''' <summary>
    ''' Shows a shortlist of three numbers: two visible losing buttons picked at random plus the
    ''' winner. The list is sorted so the winner's place in it gives nothing away.
    ''' </summary>
    Private Sub AIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AIToolStripMenuItem.Click
        Dim i As Integer = 0
        Dim a As Integer = 1
        Dim ch(3) As Integer

        For a = 1 To 2
            ch(a) = 0
            Do
                ch(a) = Int(Rnd() * 10) + 1
                ' A candidate becomes 0, which repeats the draw, if it is the winner or its button
                ' is already hidden. The ch(1)=ch(2) test keeps the two picks distinct. While a is
                ' 1, ch(2) is still 0, so that test does not trip.
                If ch(a) <> atari(cIndex, 1) Then
                    Select Case ch(a)
                        Case 1
                            If Button1.Visible = False Then ch(a) = 0
                        Case 2
                            If Button2.Visible = False Then ch(a) = 0
                        Case 3
                            If Button3.Visible = False Then ch(a) = 0
                        Case 4
                            If Button4.Visible = False Then ch(a) = 0
                        Case 5
                            If Button5.Visible = False Then ch(a) = 0
                        Case 6
                            If Button6.Visible = False Then ch(a) = 0
                        Case 7
                            If Button7.Visible = False Then ch(a) = 0
                        Case 8
                            If Button8.Visible = False Then ch(a) = 0
                        Case 9
                            If Button9.Visible = False Then ch(a) = 0
                        Case 10
                            If Button10.Visible = False Then ch(a) = 0

                    End Select
                Else
                    ch(a) = 0
                End If
                If ch(1) = ch(2) Then
                    ch(a) = 0
                End If
            Loop Until ch(a) <> 0
        Next
        ' ch(0) is the swap slot for the sort below, which is why the array has four elements.
        ch(3) = atari(cIndex, 1)
        ch(0) = 0
        ' Sorts ch(1..3) ascending. Each pass walks from the end toward the front, and a swap
        ' resets i to 3, though the decrement after it makes the next check i=2. Comparing ch(1)
        ' with ch(0)=0 never swaps, since every value is at least 1. For example, (7,2,4) becomes
        ' (2,7,4) after the first pass and (2,4,7) after the second.
        For a = 1 To 3
            i = 3
            Do
                ch(0) = 0

                If ch(i) < ch(i - 1) Then
                    ch(0) = ch(i - 1)
                    ch(i - 1) = ch(i)
                    ch(i) = ch(0)
                    i = 3
                End If
                i = i - 1
            Loop Until i <= 0
        Next
        MsgBox("AIです！" & vbCr & ch(1) & "," & ch(2) & "," & ch(3))

        AIToolStripMenuItem.Visible = False


    End Sub

    ''' <summary>
    ''' Lists the numbers hit so far, one per cleared stage, each followed by a comma. On stage 1
    ''' the list is empty, so nothing is shown and the menu item stays available.
    ''' </summary>
    Private Sub HistoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoryToolStripMenuItem.Click
        Dim i As Integer = 0
        Dim Atari1 As String = ""
        For i = 1 To cIndex - 1
            Atari1 = Atari1 & atari(i, 2) & ","
        Next
        If Atari1 <> "" Then
            MsgBox("履歴！" & vbCr & Atari1)
            HistoryToolStripMenuItem.Visible = False
        End If


    End Sub

    Private Sub OnceMoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnceMoreToolStripMenuItem.Click
        ' Arms one forgiven miss. A button handler clears the flag when it is spent, and INI
        ' clears it and shows this item again.
        onceMore = 1
        OnceMoreToolStripMenuItem.Visible = False

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Switches the form between 620 and 1050 pixels wide.
        If mesize = 0 Then
            Me.Width = 1050
            mesize = 1
        Else
            Me.Width = 620
            mesize = 0
        End If


    End Sub
    ''' <summary>
    ''' Writes the claim file, opens it and starts a new game. When Cong.ini can't be written, says
    ''' so and stays at round 10, so the winning click can write it again.
    ''' </summary>
    Private Sub cong()
        Dim intFileNo As Integer
        Dim i As Integer = 0
        Dim ch As String = ""
        intFileNo = FreeFile()

        On Error GoTo ErrorHandler
        MsgBox("おめでとう！全問正解です。")
        FileOpen(intFileNo, ("Cong.ini"), OpenMode.Output)
        WriteLine(intFileNo, "★一発台　One Shot★")
        WriteLine(intFileNo, "おめでとうございます。")
        WriteLine(intFileNo, "―――――――――――――――――――――――――")
        WriteLine(intFileNo, "以下のメールアドレスに")
        WriteLine(intFileNo, "")
        WriteLine(intFileNo, "メールアドレス：prize@contact.example")
        WriteLine(intFileNo, "")
        WriteLine(intFileNo, "この下の文章を張り付けて送って下さい。")
        WriteLine(intFileNo, "")
        WriteLine(intFileNo, "最後までクリアできたご褒美に一万円の現金をお支払い致します。")
        WriteLine(intFileNo, "締め切りは２０２２年６月１１日までです。")
        WriteLine(intFileNo, "―――――――――――――――――――――――――")
        WriteLine(intFileNo, "あなたの振込先口座番号：名義人を教えて下さい。")
        WriteLine(intFileNo, "★銀行名　＿＿＿＿★支店名　＿＿＿＿")
        WriteLine(intFileNo, "★店番　　＿＿＿＿★口座番号　＿＿＿＿＿＿＿＿")
        WriteLine(intFileNo, "★名義人　＿＿＿＿＿＿＿＿＿＿")
        WriteLine(intFileNo, "")

        WriteLine(intFileNo, "あなたのメールアドレス　＿＿＿＠＿＿＿＿＿＿")
        WriteLine(intFileNo, "")

        ' Writes a timestamp, then one answer:hit line per stage. cong is reached only after every
        ' stage was hit, so both sides of each line match.
        WriteLine(intFileNo, Format(Now, "yyyyMMdd HH:mm:ss"))

        For i = 1 To 10

            WriteLine(intFileNo, atari(i, 1) & ":" & atari(i, 2))
            ' ch gathers the ten winners as text. Nine single digits plus "10" give 11 characters.
            ch = ch & atari(i, 1)
        Next
        ' Replaces ch in place with a 20-character code built from the winners and the fixed mask
        ' text, so the next WriteLine writes the code and not the raw numbers.
        MakePASSWARD(ch, "一発台　One Shot", 20)


        WriteLine(intFileNo, ch)
        WriteLine(intFileNo, "―――――――――――――――――――――――")
        WriteLine(intFileNo, "ここまで。")
        FileClose(intFileNo)
        ' The claim is saved, so a Notepad that can't be started doesn't hold back the new game.
        On Error Resume Next
        ' Opens the file just written in Notepad. The path is wrapped in quote characters so it is
        ' passed as one argument.
        Process.Start("notepad.exe", Chr(34) & ".\Cong.ini" & Chr(34))
        INI()
        Exit Sub
ErrorHandler:
        FileClose(intFileNo)
        cIndex = 10
        MsgBox("Cong.ini を保存できませんでした。" & vbCr & Err.Description & vbCr & "もう一度最後のボタンを押すと保存し直します。")

    End Sub
    ''' <summary>
    ''' Turns str into a maxLen-character code of letters and digits derived from str and mask, and
    ''' writes the code back through the ByRef str. mask is also trimmed in place.
    ''' </summary>
    Private Sub MakePASSWARD(ByRef str As String, ByRef mask As String, ByVal maxLen As Integer)

        Dim i As Integer
        Dim j As Integer
        Dim wkStr As String = ""


        '前後のスペースを除去する(なくてもOK)
        str = Trim(str)
        mask = Trim(mask)

        'パラメータが空だったら初期値をセット
        If str = "" Then str = "TEST"
        ' Together with the default for str above, this keeps every Len used in the averaging and
        ' the Mod wrap below nonzero.
        If mask = "" Then mask = "TEST"

        Dim workStr As String = ""
        Dim workMask As String = ""
        Dim maskNum As Integer = 0
        Dim c As Integer

        '＜暗号化前の準備＞

        'ベース文字列の文字コードを maskNum に収める
        workMask = ""

        maskNum = 0
        For i = 1 To Len(mask)

            '１文字取り出す
            workMask = Mid(mask, i, 1)

            maskNum = maskNum + Asc(workMask) '文字のコードを収める
        Next

        ' Sets maskNum to the average character code of mask. Assigning the division to an Integer
        ' rounds it, so each mask character later adds its offset above or below this average.
        maskNum = maskNum / Len(mask)   '文字コードの平均にする

        '＜暗号化処理＞
        For i = 1 To maxLen
            ' Past the end, positions wrap as i Mod Len + 1, e.g. length 11 gives i=12 -> 2 and
            ' i=22 -> 1.
            '１文字取り出す
            c = Asc(Mid(mask, CInt(IIf(i > Len(mask), i Mod Len(mask) + 1, i)), 1)) - maskNum

            '１文字取り出す
            workStr = Mid(str, CInt(IIf(i > Len(str), i Mod Len(str) + 1, i)), 1)

            '文字を暗号文字に変換
            j = Asc(workStr) + c
            ' j is the source character's code shifted by the mask offset c. The loop folds it
            ' into the bands 48-57, 65-90 and 97-122. Letters are refused at output positions 1
            ' and 5, so those two positions end as digits.
            Dim tc As Integer = j
            Dim tcResult As Integer = 0
            Do
                ' Each branch reflects an out-of-band value into another band, the decrement moves
                ' it one step further, and the loop repeats until an accepted band is reached. For
                ' example, 40 becomes 116 and then 115, a lowercase s. At position 1, 70 (F) is
                ' refused, becomes 53, then 52, the digit 4.
                If tc >= 48 And tc <= 57 Or (tc >= 65 And tc <= 90 And i <> 1 And i <> 5) Or (tc >= 97 And tc <= 122 And i <> 1 And i <> 5) Then
                    tcResult = tc
                ElseIf tc <= 47 Then
                    tc = 123 - (47 - tc)
                ElseIf tc >= 48 And tc <= 57 Then
                    tc = 123 - (57 - tc)
                ElseIf tc >= 58 And tc <= 64 Then
                    tc = 58 - (tc - 58)
                ElseIf tc >= 65 And tc <= 90 Then
                    tc = 58 - (tc - 65)
                ElseIf tc >= 91 And tc <= 96 Then
                    tc = 91 - (tc - 91)
                ElseIf tc >= 97 And tc <= 122 Then
                    tc = 91 - (tc - 97)
                ElseIf tc >= 123 Then
                    tc = 48 - (122 - tc)
                End If
                ' The decrement also runs after a match, but tcResult has already been taken, so
                ' the output is unaffected.
                tc -= 1
            Loop Until tcResult <> 0


            j = tcResult
            ' Appends one code character per position, so the result has exactly maxLen characters
            ' whatever the lengths of str and mask.
            wkStr = wkStr & Chr(j)

        Next

        '＜完成＞
        str = wkStr

    End Sub

End Class
