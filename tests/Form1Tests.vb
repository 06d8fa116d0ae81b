' Drives the real Form1 as a user does: the form is shown (under Xvfb), its buttons are found by
' their designer names and clicked, and the display is read.
Public Class Form1Tests
    Private Shared Function Press(ParamArray names As String()) As String
        Using form As New Form1()
            form.Show()
            Application.DoEvents()
            For Each name In names
                CType(form.Controls(name), Button).PerformClick()
            Next
            Return form.Controls("TextBox1").Text
        End Using
    End Function

    <Fact>
    Public Sub StartOpensTheCalculatorWindow()
        Using form As New Form1()
            form.Show()
            Assert.Equal("Robin's Calculator", form.Text)
            Assert.Equal(17, form.Controls.OfType(Of Button)().Count())
            Assert.Equal("", form.Controls("TextBox1").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EachDigitAndPointAppendsItsLabel()
        Assert.Equal("1234567890.", Press("Button1", "Button4", "Button11", "Button2", "Button6",
                                          "Button10", "Button3", "Button7", "Button9", "Button5", "Button8"))
    End Sub

    <Fact>
    Public Sub Addition()
        ' 1.5 + 2.25 = 3.75
        Assert.Equal("3.75", Press("Button1", "Button8", "Button6", "Button12",
                                   "Button4", "Button8", "Button4", "Button6", "Button18"))
    End Sub

    <Fact>
    Public Sub Subtraction()
        ' 3 - 5 = -2
        Assert.Equal("-2", Press("Button11", "Button13", "Button6", "Button18"))
    End Sub

    <Fact>
    Public Sub Multiplication()
        ' 2.5 x 4 = 10
        Assert.Equal("10", Press("Button4", "Button8", "Button6", "Button14", "Button2", "Button18"))
    End Sub

    <Fact>
    Public Sub Division()
        ' 7 / 2 = 3.5
        Assert.Equal("3.5", Press("Button3", "Button15", "Button4", "Button18"))
        ' With a decimal comma culture the answer still shows ".", so Val reads it back whole.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal("4.5", Press("Button3", "Button15", "Button4", "Button18", "Button12", "Button1", "Button18"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub DivisionByZeroShowsInfinityAndZeroByZeroNaN()
        Assert.Equal("Infinity", Press("Button6", "Button15", "Button5", "Button18"))
        Assert.Equal("NaN", Press("Button5", "Button15", "Button5", "Button18"))
    End Sub

    <Fact>
    Public Sub OperatorReadsTheDisplayWithVal()
        ' An empty display counts as 0; "1.2.3" is read up to its second point.
        Assert.Equal("2", Press("Button12", "Button4", "Button18"))
        Assert.Equal("1.2", Press("Button1", "Button8", "Button4", "Button8", "Button11", "Button12", "Button18"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheDisplay()
        Assert.Equal("", Press("Button1", "Button4", "Button20"))
    End Sub
End Class
