''' <summary>
''' A four-function calculator that keeps its entry as text in TextBox1. Digit and point clicks
''' append characters, an operator click stores the first operand and the chosen operator in fields
''' and resets the display, and the equals click reads the second operand, applies the operator and
''' shows the result.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Var1 persists after equals, so pressing equals again reuses it: 2 + 3 gives 5, then another
    ''' equals reads 5 as Var2 and gives 7.
    ''' </summary>
    Dim Var1, Var2, Answer As Double
    ''' <summary>
    ''' Holds "+", "-", "*" or "/", or stays unset until an operator is first clicked.
    ''' </summary>
    Dim Operation As String

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Appending to the display text means an entry such as "0" becomes "01", which Val still
        ' reads as 1.
        TextBox1.Text = TextBox1.Text & "1"
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        TextBox1.Text = TextBox1.Text & "2"
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        TextBox1.Text = TextBox1.Text & "3"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TextBox1.Text = TextBox1.Text & "4"
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        TextBox1.Text = TextBox1.Text & "5"
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        TextBox1.Text = TextBox1.Text & "6"
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        TextBox1.Text = TextBox1.Text & "7"
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        TextBox1.Text = TextBox1.Text & "8"
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        TextBox1.Text = TextBox1.Text & "9"
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        TextBox1.Text = TextBox1.Text & "0"
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' A second point is appended too, and Val stops reading there, so "1.2.3" counts as 1.2.
        TextBox1.Text = TextBox1.Text & "."
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Val reads the leading number and treats empty or non-numeric text as 0.
        Var1 = Val(TextBox1.Text)
        TextBox1.Text = "0"
        Operation = "+"
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Var1 = Val(TextBox1.Text)
        TextBox1.Text = "0"
        Operation = "-"
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Var1 = Val(TextBox1.Text)
        TextBox1.Text = "0"
        Operation = "*"
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Var1 = Val(TextBox1.Text)
        TextBox1.Text = "0"
        Operation = "/"
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Var2 = Val(TextBox1.Text)

        If Operation = "+" Then
            Answer = Var1 + Var2
        ElseIf Operation = "-" Then
            Answer = Var1 - Var2
        ElseIf Operation = "*" Then
            Answer = Var1 * Var2
        ElseIf Operation = "/" Then
            ' Double division by zero gives Infinity or NaN rather than raising an error.
            Answer = Var1 / Var2
        Else
            ' With no operator chosen, equals just shows the entry's value.
            Answer = Var2
        End If
        ' The Double becomes text with "." as decimal point, as Val reads it. A following digit
        ' click appends to it, so "12" then 3 shows "123".
        TextBox1.Text = Answer.ToString(Globalization.CultureInfo.InvariantCulture)
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' This leaves Operation and Var1 as they were.
        TextBox1.Clear()
    End Sub
End Class
