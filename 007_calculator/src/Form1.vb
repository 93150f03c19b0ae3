' A simple calculator form where digit buttons append to the screen text, operator buttons store
' the screen value and the pending operator, and equals applies it. The value "b" in op means no
' operator is pending, and both load and every equals set it. Chaining operators evaluates the
' pending one first, so 2 + 3 * stores 5 as the left operand. A timer writes the current time to
' sb.
Option Strict Off
Option Explicit On
Public Class Form1

    Private num1 As Long
    Private num2 As Long
    Private op As String

	Public Sub New()
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
		'Add any initialization after the InitializeComponent() call
	End Sub

    Private Sub n1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles n7.Click, _
            n6.Click, n5.Click, n4.Click, n3.Click, n2.Click, n1.Click, n0.Click, _
            n9.Click, n8.Click
        ' Ten digits at most keeps the entered number within a Long.
        If scr.Text.Length < 10 Then
            ' The button caption is read late-bound, which Option Strict Off allows.
            scr.Text = scr.Text & sender.text
        End If
    End Sub
    Private Sub op1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles op4.Click, _
            op3.Click, op2.Click, op1.Click, Menuplus.Click, Menumulti.Click, Menudiv.Click
        If op = "b" Then
            Long.TryParse(scr.Text, num1)
            op = sender.Text
            scr.Text = ""
        Else
            ' This evaluates the pending operation first, then replaces eq_Click's reset of op.
            eq_Click(sender, e)
            op = sender.text
            num1 = Long.Parse(scr.Text)
            scr.Text = ""
        End If
    End Sub
    Private Sub eq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles eq.Click, Menuequ.Click
        ' An empty screen, right after an operator, counts as 0.
        Long.TryParse(scr.Text, num2)
        Dim result As Long
        Try
            Select Case op
                Case "+"
                    result = num1 + num2
                Case "-"
                    result = num1 - num2
                Case "*"
                    result = num1 * num2
                Case "/"
                    If (num2 = 0) Then
                        System.Windows.Forms.MessageBox.Show("please enter specified value")
                    Else
                        ' Division gives a Double, rounded on assignment, so 7 / 2 shows 4.
                        result = num1 / num2
                    End If
                Case Else
                    ' No operator pending: the number on the screen stays.
                    result = num2
            End Select
        Catch ex As OverflowException
            ' A result past a Long's range is refused as division by zero is.
            System.Windows.Forms.MessageBox.Show("please enter specified value")
        End Try
        ' After an error message, result is still 0, so the screen shows 0.
        scr.Text = result
        op = "b"
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        op = "b"
    End Sub

    Private Sub Menuexit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuexit.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        sb.Text = Date.Now
    End Sub
End Class
