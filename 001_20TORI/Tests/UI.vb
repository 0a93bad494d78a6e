Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Drives the windows as a user does. A modal window is answered from a timer inside its own loop.
Module UI
    Public Const Key As String = "Software\Galvalio Software\20TORI"

    Sub ClearRegistry()
        Registry.CurrentUser.DeleteSubKeyTree(Key, False)
    End Sub

    'A start screen as Sub Main opens it; the windows of earlier tests are put away first.
    Function StartScreen() As FormStart
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Hide()
        Next
        Dim start As New FormStart
        start.Show()
        Application.DoEvents()
        Return start
    End Function

    'Runs open, which shows a window modally, and answers the window with body. A window that body
    'leaves open is closed (the board through its menu, since closing it otherwise ends the program).
    Sub Answer(ByVal open As Action, ByVal body As Action(Of Form))
        Dim before = Application.OpenForms.Cast(Of Form).ToList()
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim seen As Boolean = False
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso Not before.Contains(x))
                If f Is Nothing Then Return
                timer.Stop()
                seen = True
                Try
                    body(f)
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
                If f.Visible Then
                    If TypeOf f Is Form1 Then DirectCast(f, Form1).MenuItemMenu.PerformClick() Else f.Close()
                End If
            End Sub
        timer.Start()
        open()
        timer.Dispose()
        If failure IsNot Nothing Then failure.Throw()
        Assert.True(seen, "no window opened")
    End Sub

    Function MessageText(ByVal box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(20)
        While Not condition()
            Assert.True(DateTime.Now < limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        End While
    End Sub

    Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Function Counts() As Integer()
        Return CardMany.Select(Function(b) CInt(b)).ToArray()
    End Function

    'The label shown at a grid slot: the front one of the labels placed there.
    Function Shown(ByVal board As Form1, ByVal upper As Boolean, ByVal slot As Integer) As Label
        Return board.Controls.OfType(Of Label)().First(Function(l) l.Width = 81 AndAlso l.Left = (slot Mod 8) * 88 AndAlso l.Top = (slot \ 8) * 96 + If(upper, 0, 345))
    End Function

    Function FaceDown(ByVal board As Form1, ByVal upper As Boolean) As Integer
        Return Enumerable.Range(0, 24).Count(Function(i) Shown(board, upper, i).Cursor Is Cursors.Hand)
    End Function

    Function FaceUp(ByVal board As Form1, ByVal upper As Boolean) As Integer()
        Return Enumerable.Range(0, 24).Where(Function(i)
                                                 Dim card = Shown(board, upper, i)
                                                 Return card.Cursor IsNot Cursors.Hand AndAlso card.Image IsNot Nothing
                                             End Function).ToArray()
    End Function

    Function Field(Of T)(ByVal board As Form1, ByVal name As String) As T
        Return CType(GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(board), T)
    End Function

    'Opens the board from the start screen and waits for the deal; the take wait, set from GetTimeRet, is shortened.
    Sub PlayOnBoard(ByVal start As FormStart, ByVal body As Action(Of Form1))
        Answer(Sub() start.Button1.PerformClick(),
               Sub(f)
                   Dim board = DirectCast(f, Form1)
                   Assert.Equal(GetTimeRet(), board.TimerCom.Interval)
                   WaitFor(Function() Not board.TimerCard.Enabled)
                   board.TimerCom.Interval = 10
                   body(board)
               End Sub)
    End Sub

    'One round: for two humans the upper pick first, then the lower pick; then any take runs.
    Sub PlayRound(ByVal board As Form1, ByVal slot As Integer)
        If Not ManAndCom Then Click(Shown(board, True, slot))
        Click(Shown(board, False, slot))
        WaitFor(Function() Not board.TimerCom.Enabled)
    End Sub
End Module
