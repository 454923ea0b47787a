' Each test shows a real Form1, presses one button and answers its dialogs as a user would.
Public Class Form1Tests

    ' Presses the named button of a new Form1. Each input box gets the next answer; each message box
    ' is recorded and closed. Asserts that every answer was asked for, then returns the messages and
    ' ListBox1's items.
    Private Shared Function Press(buttonName As String, ParamArray answers As String()) As (Messages As List(Of String), Items As List(Of String))
        Dim messages As New List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Using form As New Form1, timer As New Timer With {.Interval = 10}
            AddHandler timer.Tick,
                Sub()
                    ' The Tick handler runs on the UI thread while an input box or message box
                    ' runs its own modal loop, so any other open form is treated as the dialog now
                    ' waiting for the user.
                    Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                    ' Until a dialog exists and is showing, the tick does nothing and the next
                    ' tick checks again.
                    If dialog Is Nothing OrElse Not dialog.Visible Then Return
                    ' Input boxes are told from message boxes by whether they hold a TextBox.
                    Dim input = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
                    If input Is Nothing Then
                        messages.Add(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog))
                        dialog.Close()
                    Else
                        ' Once the answers run out, further prompts get an empty string instead of
                        ' hanging the test.
                        input.Text = If(pending.Count > 0, pending.Dequeue(), "")
                        ' Clicking the accept button submits the answer as Enter would and lets
                        ' the handler go on to its next prompt.
                        dialog.AcceptButton.PerformClick()
                    End If
                End Sub
            ' The form is shown and the timer started before the click, because PerformClick
            ' blocks until the handler and all of its dialogs have finished.
            form.Show()
            timer.Start()
            CType(form.Controls(buttonName), Button).PerformClick()
            timer.Stop()
            ' The items are read before Using disposes the form.
            Dim items = CType(form.Controls("ListBox1"), ListBox).Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList()
            ' A leftover answer means the button asked fewer questions than the test expected.
            Assert.Equal(0, pending.Count)
            Return (messages, items)
        End Using
    End Function

    <Fact>
    Public Sub Button1_TakesBothValues()
        Dim r = Press("Button1", "3", "4")
        ' Both answers are consumed, and no message may appear.
        Assert.Empty(r.Messages)
    End Sub

    <Fact>
    Public Sub Button2_TellsPrimeFromComposite()
        Assert.Equal({"عدد اول است"}, Press("Button2", "7").Messages)
        Assert.Equal({"عدد مرکب است"}, Press("Button2", "9").Messages)
    End Sub

    <Fact>
    Public Sub Button3_ShowsFactorial()
        Dim r = Press("Button3", "5")
        Assert.Equal({"120"}, r.Messages)
    End Sub

    <Fact>
    Public Sub Button4_ShowsGcdThenLcmInEitherOrder()
        ' The GCD of 12 and 18 is 6, and the LCM is 12*18/6 = 36, whichever number is entered
        ' first.
        Assert.Equal({"6", "36"}, Press("Button4", "12", "18").Messages)
        Assert.Equal({"6", "36"}, Press("Button4", "18", "12").Messages)
    End Sub

    <Fact>
    Public Sub Button5_ShowsDigitCountSumAndReverse()
        ' For 345 there are 3 digits, their sum is 3+4+5 = 12, and reversed they read 543.
        Assert.Equal({"3", "12", "543"}, Press("Button5", "345").Messages)
    End Sub

    <Fact>
    Public Sub Button6_ShowsBinaryDigits()
        ' 82 = 64+16+2, which gives 1010010.
        Assert.Equal({"1010010"}, Press("Button6", "82").Messages)
    End Sub

    <Fact>
    Public Sub Button7_ShowsDivisorsCountAndSum()
        ' The divisors of 6 come first, then their count 4 and their sum 12.
        Assert.Equal({"1", "2", "3", "6", "4", "12"}, Press("Button7", "6").Messages)
    End Sub

    <Fact>
    Public Sub Button8_ListsSeriesAndShowsSum()
        ' No answers are given; each term after the first two is the sum of the two before it, so
        ' the 30th term is 1346269, and the message is the total of all 30.
        Dim r = Press("Button8")
        Assert.Equal(30, r.Items.Count)
        Assert.Equal({"1", "2", "3", "5", "8"}, r.Items.Take(5))
        Assert.Equal("1346269", r.Items.Last())
        Assert.Equal({"3524576"}, r.Messages)
    End Sub

    <Fact>
    Public Sub Button9_SumsInverseFactorials()
        ' With 2, the sum is 1/0! + 1/1! + 1/2! = 2.5.
        Assert.Equal({"2.5"}, Press("Button9", "2").Messages)
    End Sub

    <Fact>
    Public Sub Button10_SumsCosineSeries()
        ' 0.5 matches 1 − 1²/2!.
        Dim r = Press("Button10", "1", "1")
        Assert.Equal({"0.5"}, r.Messages)
    End Sub

    <Fact>
    Public Sub Button11_ReadsBinaryDigits()
        Assert.Equal({"82"}, Press("Button11", "1010010").Messages)
    End Sub

    <Fact>
    Public Sub Button12_ShowsMinAndMax()
        ' The first answer is the count, and the four values after it are compared.
        Dim r = Press("Button12", "4", "3", "-1.5", "8", "2")
        Assert.Equal({"min=-1.5", "max=8"}, r.Messages)
    End Sub

    <Fact>
    Public Sub Button13_CountsEachValueOnce()
        ' The list echoes the input order, while the messages give one line per distinct value in
        ' the order each value first appears.
        Dim r = Press("Button13", "5", "a", "b", "a", "c", "a")
        Assert.Equal({"a", "b", "a", "c", "a"}, r.Items)
        Assert.Equal({"a Number of repeat is 3", "b Number of repeat is 1", "c Number of repeat is 1"}, r.Messages)
    End Sub

    <Fact>
    Public Sub Button14_ListsSorted()
        Dim r = Press("Button14", "3", "3", "1", "-7")
        Assert.Equal({"-7", "1", "3"}, r.Items)
    End Sub

    <Fact>
    Public Sub Button15_ListsMatrixSum()
        ' Entries of the two 2×2 matrices alternate cell by cell, so 1 pairs with 10, giving 11.
        Dim r = Press("Button15", "2", "1", "10", "2", "20", "3", "30", "4", "40")
        Assert.Equal({"11", "22", "33", "44"}, r.Items)
    End Sub

    <Fact>
    Public Sub Button16_ListsMatrixProduct()
        ' The entries alternate as well, giving [[1,2],[3,4]]×[[5,6],[7,8]]; the first cell is 1*5
        ' + 2*7 = 19.
        Dim r = Press("Button16", "2", "1", "5", "2", "6", "3", "7", "4", "8")
        Assert.Equal({"19", "22", "43", "50"}, r.Items)
    End Sub

    <Theory>
    <InlineData("Button17")>
    <InlineData("Button20")>
    <InlineData("Button23")>
    <InlineData("Button24")>
    <InlineData("Button25")>
    <InlineData("Button26")>
    Public Sub MatrixButtons_ShowNothing(buttonName As String)
        ' Each of these buttons must consume the one answer and produce neither messages nor list
        ' items.
        Dim r = Press(buttonName, "5")
        Assert.Empty(r.Messages)
        Assert.Empty(r.Items)
    End Sub

    <Fact>
    Public Sub Button18_ListsTranspose()
        Dim r = Press("Button18", "2", "3", "1", "2", "3", "4", "5", "6")
        Assert.Equal({"1", "2", "3", "4", "5", "6"}, r.Items)
    End Sub

    <Fact>
    Public Sub Button19_ListsWordsUntilEnd()
        ' The word end stops the input and is not listed.
        Dim r = Press("Button19", "x", "2", "end")
        Assert.Equal({"x", "2"}, r.Items)
    End Sub

    <Fact>
    Public Sub Button21_ListsWeightedAverages()
        ' These four answers are followed by 15 records, each a name and then four marks.
        Dim answers As New List(Of String) From {"1", "1", "1", "2"}
        For s = 1 To 15
            ' With marks s, s, s and s+5 weighted 1, 1, 1, 2, the result is (5s+10)/5 = s+2; for s
            ' = 3 it is 5.
            answers.AddRange({"s" & s, s, s, s, s + 5})
        Next
        Dim r = Press("Button21", answers.ToArray())
        Assert.Equal(Enumerable.Range(1, 15).Select(Function(s) "s" & s & " =" & (s + 2)), r.Items)
    End Sub

    <Fact>
    Public Sub Button22_WritesAndReadsBackFile()
        IO.Directory.CreateDirectory("D:")
        Dim r = Press("Button22")
        Assert.Equal(Enumerable.Range(1, 1000).Select(Function(i) i.ToString()), r.Items)
        ' The file holds one line per listed number.
        Assert.Equal(1000, IO.File.ReadAllLines("D:/a.txt").Length)
    End Sub

End Class
