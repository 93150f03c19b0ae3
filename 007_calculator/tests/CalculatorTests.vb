' 007_calculator on the real Form1 in a window (run under Xvfb): its buttons, menu and timer.
Public Class CalculatorTests
    ' Clicks the buttons whose captions are given, in order, and gives the screen's text.
    Private Shared Function Press(form As calculator.Form1, ParamArray keys() As String) As String
        ' For each caption, every button with that text is clicked. Only the form's direct
        ' children are searched, so a button inside a container would never be pressed.
        For Each key In keys
            For Each c As Control In form.Controls
                If TypeOf c Is Button AndAlso c.Text = key Then CType(c, Button).PerformClick()
            Next
        Next
        Return form.scr.Text
    End Function

    Private Shared Function Shown() As calculator.Form1
        Dim form As New calculator.Form1()
        form.Show()
        Return form
    End Function

    ' Presses the keys on a newly shown calculator and gives its screen's text.
    Private Shared Function ScreenAfter(ParamArray keys() As String) As String
        Using form = Shown()
            Return Press(form, keys)
        End Using
    End Function

    <Fact>
    Public Sub DigitsAppendUpToTen()
        ' Twelve digits are pressed but only the first ten appear, so the screen holds at most ten
        ' digits.
        Assert.Equal("1234567890", ScreenAfter("1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "1", "2"))
    End Sub

    <Fact>
    Public Sub EachOperatorComputesOnEquals()
        ' Each pair is a key sequence and the screen expected at the end. For example 1, 2, +, 3,
        ' = gives 12 + 3 = 15.
        For Each sum In {({"1", "2", "+", "3", "="}, "15"), ({"9", "-", "4", "="}, "5"), ({"6", "*", "7", "="}, "42")}
            Assert.Equal(sum.Item2, ScreenAfter(sum.Item1))
        Next
    End Sub

    <Fact>
    Public Sub SecondOperatorFirstEvaluatesThePendingOne()
        Using form = Shown()
            Dim screen As New List(Of String)
            ' Records every text the screen takes, so the steps inside a single key press can be
            ' seen.
            AddHandler form.scr.TextChanged, Sub() screen.Add(form.scr.Text)
            Press(form, "2", "+", "3")
            ' Cleared so that only the changes caused by "*" are recorded.
            screen.Clear()
            Press(form, "*")
            ' "*" first shows 5, the result of the pending 2 + 3, and then empties the screen for
            ' the next number. 4 and = then give 5 × 4 = 20.
            Assert.Equal({"5", ""}, screen)
            Assert.Equal("20", Press(form, "4", "="))
        End Using
    End Sub

    <Fact>
    Public Sub DivisionRoundsHalfToEven()
        ' 7 / 2 = 3.5 lies halfway between 3 and 4. Showing 4, the even neighbour, matches
        ' round-half-to-even, whereas 3 would mean the fraction was cut off.
        Assert.Equal("4", ScreenAfter("7", "/", "2", "="))
    End Sub

    <Fact>
    Public Sub EmptyScreenCountsAsZeroAndEqualsAloneKeepsTheNumber()
        ' "+ 3 =" gives 3, so an empty screen counts as 0. "2 + =" gives 2 + 0 = 2. A second "="
        ' after 2 + 3 = 5 leaves 5 on the screen.
        For Each sum In {({"+", "3", "="}, "3"), ({"2", "+", "="}, "2"), ({"2", "+", "3", "=", "="}, "5")}
            Assert.Equal(sum.Item2, ScreenAfter(sum.Item1))
        Next
    End Sub

    <Fact>
    Public Sub DivisionByZeroAndOverflowShowTheMessageAndZero()
        Dim nines = Enumerable.Repeat("9", 10)
        ' Two cases: 7 divided by 0, and ten nines times ten nines, the overflow case. Each must
        ' end with 0 on the screen after exactly one message box.
        For Each keys In {New String() {"7", "/", "0", "="}, nines.Concat({"*"}).Concat(nines).Concat({"="}).ToArray()}
            Using form = Shown()
                ' Closes the message box that the calculator shows, from inside its modal loop.
                Dim boxes = 0
                ' The message box is modal, so PerformClick returns only once the box closes. The
                ' Windows Forms timer still ticks inside the box's message loop, closes every open
                ' form except the calculator, and counts them.
                Dim closer As New Timer With {.Interval = 100}
                AddHandler closer.Tick, Sub()
                                            For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                                box.Close()
                                                boxes += 1
                                            Next
                                        End Sub
                closer.Start()
                Assert.Equal("0", Press(form, keys))
                closer.Stop()
                Assert.Equal(1, boxes)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub MenuOperatorsDoAsTheButtons()
        Using form = Shown()
            Press(form, "1", "2")
            ' The Plus and Equals menu items must give the same 12 + 3 = 15 as the buttons.
            form.Menuplus.PerformClick()
            Press(form, "3")
            form.Menuequ.PerformClick()
            Assert.Equal("15", form.scr.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TimerWritesTheDateAndTimeInTheStatusBar()
        Using form = Shown()
            ' The status bar starts empty and is filled by the form's own timer. Messages are
            ' pumped for up to five seconds so that its Tick can run.
            Dim until = DateTime.Now.AddSeconds(5)
            While form.sb.Text = "" AndAlso DateTime.Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            ' DateTime.Parse uses the current culture, so the check relies on the form writing the
            ' time in that culture's format. The time must fall within the last five seconds.
            Assert.InRange(DateTime.Parse(form.sb.Text), DateTime.Now.AddSeconds(-5), DateTime.Now)
        End Using
    End Sub
End Class
