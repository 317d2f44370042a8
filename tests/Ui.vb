<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shows Form1 as the program does and clicks through it, closing every dialog that opens meanwhile.
''' </summary>
Module Ui

    Public Const Marker As String = "E START アプリ"

    ''' <summary>
    ''' Runs the action while a timer closes each dialog that opens, and returns what the dialogs
    ''' said: a message box's text, or the type name of any other form.
    ''' </summary>
    Function Dialogs(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim closed As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf f Is Form1 OrElse Not f.Visible OrElse Not closed.Add(f) Then Continue For
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    seen.Add(If(text Is Nothing, f.GetType().Name, CStr(text.GetValue(f))))
                    f.Close()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    Sub WriteMarker(ByVal text As String)
        File.WriteAllText("ESTART.ini", Chr(34) & text & Chr(34) & vbCrLf)
    End Sub

    ''' <summary>Shows a new Form1 with the marker in place, so no dialog comes first.</summary>
    Function Started() As Form1
        WriteMarker(Marker)
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>The round's winning button, read from Form1's private atari array.</summary>
    Function Winner(ByVal form As Form1, ByVal round As Integer) As Integer
        Dim atari = CType(GetType(Form1).GetField("atari", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), String(,))
        Return CInt(atari(round, 1))
    End Function

    Function Winners(ByVal form As Form1) As Integer()
        Return Enumerable.Range(1, 10).Select(Function(i) Winner(form, i)).ToArray()
    End Function

    Function Numbered(ByVal form As Form1, ByVal n As Integer) As Button
        Return CType(form.Controls("Button" & n), Button)
    End Function

    Function Visible(ByVal form As Form1) As Integer()
        Return Enumerable.Range(1, 10).Where(Function(n) Numbered(form, n).Visible).ToArray()
    End Function

    Function Stage(ByVal form As Form1) As String
        Return form.ToolStripStatusLabel1.Text
    End Function

    ''' <summary>A visible button that loses this round.</summary>
    Function Loser(ByVal form As Form1, ByVal round As Integer) As Integer
        Return Visible(form).First(Function(n) n <> Winner(form, round))
    End Function

    Function Numbers(ByVal message As String) As Integer()
        Return message.Split(New Char() {ChrW(13), ","c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(s) CInt(s)).ToArray()
    End Function

End Module
