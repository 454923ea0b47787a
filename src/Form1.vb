''' <summary>
''' Solves a set of independent textbook exercises, each run by its own button's click handler:
''' number tasks typed into InputBox prompts (swap, primality, factorial, gcd and lcm, digit
''' reversal, base conversion, divisors, series sums), list tasks (min and max, repeat counts,
''' sorting) and n by n matrix builders. Handlers share no state except ListBox1, which several of
''' them append to and none clears. Typed strings are assigned straight to numeric variables, so
''' they rely on implicit conversion. Arrays are sized with ReDim to n and used from index 1, so
''' index 0 is left at its default.
''' </summary>
Public Class Form1

    ' سوال اول فصل هشتم  گام به گام فرمول ساده

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim a As Double
        Dim b As Double
        a = InputBox("")
        b = InputBox("")

        Dim temp As Double

        ' Classic three-step swap through a temporary; the swapped values stay local and are not
        ' shown.
        temp = a
        a = b
        b = temp

    End Sub

    ' سوال دوم فصل هشتم گام به گام فرمول ساده

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim a As Integer
        Dim b As Integer
        b = InputBox("")
        ' Trial division from 2 to b - 1; the first divisor found ends the handler, so the prime
        ' message is reached only when no divisor exists. For b = 2 the loop body never runs.
        For a = 2 To b - 1 Step 1
            If b Mod a = 0 Then
                MsgBox("عدد مرکب است")
                Exit Sub
            End If
        Next
        MsgBox("عدد اول است")
    End Sub

    ' سوال سوم فصل هشتم گام به گام فرمول ساده

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim n As Integer
        Dim i As Integer
        n = InputBox("")

        Dim multi = 1
        ' For n = 0 the loop does not run and the product stays 1, matching 0! = 1; for n = 4 it
        ' gives 1*2*3*4 = 24.
        For i = 1 To n Step 1
            multi *= i
        Next
        MsgBox(multi)

    End Sub

    '  سوال پنجم فصل  هشتم گام به گام فرمول ساده

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim a As Integer
        Dim b As Integer

        a = InputBox("")
        b = InputBox("")

        ' The product is taken before the Euclid loop, because the loop overwrites a and b.
        Dim product As Integer
        product = a * b

        ' Orders the pair so a >= b before the remainder loop.
        If a < b Then
            Dim c As Integer
            c = b
            b = a
            a = c

        End If

        Dim r As Integer

        ' Seeding r with b lets the While test pass on entry when b is not zero.
        r = b

        ' Euclid's algorithm: for 12 and 18, after the swap a = 18, b = 12; r = 6 gives a = 12, b
        ' = 6; r = 0 gives a = 6, so gcd is 6 and lcm is 216 / 6 = 36.
        While (r <> 0)
            r = a Mod b
            a = b
            b = r
        End While

        Dim gcd As Integer
        gcd = a
        MsgBox(gcd)

        Dim lcm As Integer
        lcm = product / gcd
        MsgBox(lcm)

    End Sub

    ' سوال هشتم فصل هشتم گام به گام فرمول ساده

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim n As Integer
        Dim x As Integer
        Dim xn As Integer
        Dim b As Integer
        Dim sum As Integer

        n = InputBox("")
        ' Digit count from the base-10 logarithm: 123 gives Int(2.09) + 1 = 3.
        x = Int((Math.Log10(n))) + 1

        MsgBox(x)

        Dim a As Integer
        ' Takes digits from the right and places digit b at weight 10^(x - b), reversing the
        ' number while summing digits: 123 gives 3*100 + 2*10 + 1 = 321 and sum 6.
        For b = 1 To x Step 1
            a = Int(n / (10 ^ (b - 1))) Mod 10
            xn += (a * (10 ^ (x - b)))
            sum += a

        Next
        MsgBox(sum)
        MsgBox(xn)

    End Sub

    ' سوال ششم فصل هفتم فرمول ساده
    'x=1010010

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim x As Integer
        Dim a As Integer
        x = InputBox("")
        Dim n As Integer
        Dim xx As Integer
        Dim t As Integer
        t = x
        ' Repeated division by 2 yields binary digits least significant first; each is written as
        ' a decimal digit at position n, so 6 gives 0 + 1*10 + 1*100 = 110.
        While (t <> 0)
            a = t Mod 2
            n += 1
            xx += (a * (10 ^ (n - 1)))
            t = Int(t / 2)
        End While
        MsgBox(xx)
    End Sub

    ' سوال ششم فصل هشتم گام به گام فرمول ساده
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim x As Integer
        Dim a As Integer
        Dim n As Integer
        Dim sum As Integer

        x = InputBox("")

        ' Tests every value from 1 to x, so x itself is included: 6 lists 1, 2, 3, 6 with count 4
        ' and sum 12.
        For a = 1 To x Step 1
            If x Mod a = 0 Then
                MsgBox(a)

                sum += a
                n += 1
            End If

        Next
        MsgBox(n)
        MsgBox(sum)

    End Sub

    ' سوال دهم فصل هفتم گام به گام فرمول ساده
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        ' Index 0 is unused; the sequence starts 1, 2 and each later term is the sum of the two
        ' before it.
        Dim x(30) As Integer

        x(1) = 1
        x(2) = 2
        ' Starts at 3 because the first two terms, 1 and 2, are added before the loop.
        Dim sum As Integer = 3
        ListBox1.Items.Add(x(1))
        ListBox1.Items.Add(x(2))

        For i = 3 To 30 Step 1
            x(i) = x(i - 1) + x(i - 2)
            sum += x(i)

            ListBox1.Items.Add(x(i))

        Next
        MsgBox(sum)


    End Sub


    ' سوال نهم فصل هشتم گام به گام فرمول ساده
    'Σ=1/(k!)  
    'S= Σ

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim n As Double
        Dim k As Double
        Dim s As Double
        Dim sk As Double
        Dim sum As Double

        n = InputBox("")


        For k = 0 To n Step 1
            ' sk is reset for each k so it holds k!; when k = 0 the inner loop does not run and 0!
            ' = 1.
            sk = 1

            For s = 1 To k Step 1

                sk *= s
            Next

            ' Adds 1/k! for k from 0 to n: n = 2 gives 1 + 1 + 0.5 = 2.5.
            sum += (1 / sk)

        Next

        MsgBox(sum)

    End Sub

    ' سوال دهم فصل هشتم گام به گام فرمول ساده
    'Σ=((-1)^k)*(x^2k)/k!
    '((CosX=1-(n=0)∞Σ))
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim n As Double
        Dim k As Double
        Dim x As Double
        Dim s As Double
        Dim sk As Double
        Dim sum As Double

        n = InputBox("enter n")
        x = Val(InputBox("enter x"))

        For k = 0 To n Step 1
            sk = 1

            ' Builds (2k)! from scratch for each term.
            For s = 1 To k * 2 Step 1

                sk *= s
            Next

            ' Alternating cosine series terms: n = 1 and x = 1 give 1 - 1/2 = 0.5.
            sum += ((-1) ^ k) * ((x ^ (2 * k)) / sk)

        Next

        MsgBox(sum)
    End Sub

    ' سوال سوم فصل هفتم فرمول ساده
    'x=1010010
    'XD=2
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim x As Integer
        Dim t As Integer
        Dim a As Integer
        Dim n As Integer
        Dim xx As Integer


        x = InputBox("")

        ' Counts the decimal digits of the typed binary string read as an integer.
        n = Int((Math.Log10(x))) + 1

        ' Each decimal digit taken from the right is weighted by 2^(t - 1): 101 gives 1 + 0*2 +
        ' 1*4 = 5.
        For t = 1 To n Step 1
            a = Int(x / (10 ^ (t - 1))) Mod 10
            xx += (a * (2 ^ (t - 1)))
        Next

        MsgBox(xx)

    End Sub

    ' سوال دوم  فصل هشتم فرمول ساده
    'max=first number
    'if (number > max ) then
    '    max = Number
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim n As Integer
        Dim max As Double
        Dim min As Double
        Dim a() As Double


        n = InputBox("enter n")

        ReDim a(n)

        For b = 1 To n
            a(b) = InputBox("")

        Next

        ' Both extremes are seeded from the first entry so every later entry is compared against a
        ' real value.
        max = a(1)
        min = a(1)
        For b = 1 To n
            If max < a(b) Then
                max = a(b)

            End If

            If min > a(b) Then
                min = a(b)

            End If
        Next
        MsgBox("min=" & min)
        MsgBox("max=" & max)
    End Sub

    ' سوال چهاردم فصل هشتم فرمول ساده
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim Count As Integer
        Dim a() As String

        n = InputBox("enter n")
        ReDim a(n)

        For i = 1 To n
            a(i) = InputBox("")
            ListBox1.Items.Add(a(i))
        Next

        For i = 1 To n
            ' The text null marks entries already counted as repeats, so each distinct value is
            ' reported once with its count: a, b, a gives a = 2 and b = 1. An entry typed as null
            ' is therefore never reported.
            If a(i) <> "null" Then
                Count = 1
                For j = i + 1 To n
                    If a(i) = a(j) Then
                        a(j) = "null"
                        Count += 1
                    End If

                Next
                MsgBox(a(i) & " Number of repeat is " & Count)
            End If
        Next

    End Sub
    ' سوال هجدهم فصل هشتم فرمول ساده
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim s As Double
        Dim a() As Double

        n = InputBox("enter n")
        ReDim a(n)

        For i = 1 To n
            a(i) = InputBox("")
        Next

        ' Bubble sort: n passes, each swapping adjacent out-of-order pairs across positions 1 to
        ' n, which leaves the list ascending.
        For i = 1 To n
            For j = 1 To n - 1
                If a(j) > a(j + 1) Then
                    s = a(j)
                    a(j) = a(j + 1)
                    a(j + 1) = s
                End If
            Next
        Next

        For i = 1 To n
            ListBox1.Items.Add(a(i))

        Next

    End Sub
    ' سوال شصت و یکم فرمول ساده
    'C(i,j)=A(i,j)+B(i,j)
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Dim a(,) As Double
        Dim b(,) As Double
        Dim c(,) As Double
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim x As Integer
        Dim y As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        ReDim b(n, n)
        ReDim c(n, n)

        ' Reads both matrices cell by cell and adds them immediately, listing sums in row-major
        ' order.
        For i = 1 To n Step 1
            For j = 1 To n Step 1
                a(i, j) = InputBox("enter a " & i & "," & j)
                b(i, j) = InputBox("enter b " & i & "," & j)

                c(i, j) = a(i, j) + b(i, j)
                ListBox1.Items.Add(c(i, j))
            Next
        Next

    End Sub
    ' سوال شصت و نهم فرمول ساده
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        Dim a(,) As Double
        Dim b(,) As Double
        Dim c(,) As Double
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim x As Integer
        Dim y As Integer
        Dim z As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        ReDim b(n, n)
        ReDim c(n, n)

        For i = 1 To n Step 1
            For j = 1 To n Step 1
                a(i, j) = InputBox("enter a " & i & "," & j)
                b(i, j) = InputBox("enter b " & i & "," & j)

            Next
        Next


        ' c starts at zero from ReDim, so the innermost loop accumulates the dot product of row x
        ' of a with column y of b.
        For x = 1 To n Step 1
            For y = 1 To n Step 1
                For z = 1 To n Step 1

                    c(x, y) = c(x, y) + a(x, z) * b(z, y)
                Next
                ListBox1.Items.Add(c(x, y))
            Next

        Next
    End Sub

    ' سوال هفتاد و سوم فرمول ساده
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Double


        n = InputBox("enter n")

        ReDim a(n, n)

        For i = 1 To n Step 1
            For j = 1 To n Step 1


                ' Sets the main diagonal and every cell above it to 1; the lower triangle keeps
                ' its zero default.
                If j >= i Then
                    a(i, j) = 1
                End If

            Next
        Next


    End Sub
    ' سوال هفتاد و هشتم فرمول ساده
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim n As Integer
        Dim m As Integer

        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Double

        n = InputBox("enter n")
        m = InputBox("enter m")

        ReDim a(n, m)
        ' b has the swapped dimensions, so each a(i, j) lands at b(j, i), giving the transpose.
        Dim b(m, n) As Double

        For i = 1 To n Step 1
            For j = 1 To m Step 1
                a(i, j) = InputBox("enter a " & i & "," & j)
                b(j, i) = a(i, j)
                ListBox1.Items.Add(b(j, i))
            Next
        Next


    End Sub
    ' سوال چهلم فرمول ساده
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Dim s As String
        Dim c As Integer
        Dim i As Integer
        Dim s0() As Double


        ' s starts as Nothing, which differs from end, so the loop runs at least once; end stops
        ' input and is not added.
        Do While (s <> "end")
            s = InputBox("")
            If s <> "end" Then
                ListBox1.Items.Add(s)
                c += 1

            End If

        Loop


        ' The conversion reads ListBox1 from index 0, so it matches the typed values only when the
        ' list held nothing before this click.
        ReDim s0(c)


        For i = 1 To c Step 1

            s0(i) = Val(ListBox1.Items(i - 1))

        Next
    End Sub
    ' سوال هشتاد و پنجم فرمول ساده
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Double
        Dim b(,) As Double
        Dim k As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        ReDim b(n, n)

        ' Numbers cells row by row: n = 2 gives 1 2 on the first row and 3 4 on the second.
        For i = 1 To n Step 1
            For j = 1 To n Step 1
                k += 1
                a(i, j) = k

            Next
        Next
        ' The counter is reset so b repeats the numbering column by column, giving 1 3 over 2 4
        ' for n = 2.
        k = 0


        For j = 1 To n Step 1
            For i = 1 To n Step 1
                k += 1
                b(i, j) = k

            Next
        Next

    End Sub
    ' سوال آخر کتاب
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim n As Double
        Dim i As Integer
        Dim s As Integer
        Dim studentName As String
        Dim b As Integer


        Dim sum As Double
        Dim sn As Double
        Dim a(4) As Integer
        Dim c(4) As Double
        ' The four course weights are read once and reused for all 15 students.
        For i = 1 To 4
            a(i) = InputBox("ضریب درس" & i & "را وارد کنید")
        Next

        For s = 1 To 15

            studentName = InputBox("نام دانشجو را وارد نمایید")
            For i = 1 To 4
                c(i) = InputBox("نمره درس" & i & "را وارد کنید")
                ' Weighted average: weights 2,1,1,1 and grades 20,10,10,10 give (40 + 30) / 5 =
                ' 14.
                sum = sum + c(i) * a(i)
                sn = sn + a(i)

            Next
            n = sum / sn
            ListBox1.Items.Add(studentName & " =" & n)
            ' Totals are cleared so the next student starts from zero.
            sn = 0
            sum = 0
        Next

    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim i As Integer
        Dim j As Integer

        ' File number 1 is closed after writing so it can be reopened for input under the same
        ' number.
        FileOpen(1, "D:/a.txt", OpenMode.Output)
        For i = 1 To 1000
            PrintLine(1, i)
        Next

        FileClose(1)


        FileOpen(1, "D:/a.txt", OpenMode.Input)
        ' Reads one value per line until end of file, so all 1000 written values come back in
        ' order.
        While Not EOF(1)
            Input(1, j)
            ListBox1.Items.Add(j)
        End While

        FileClose(1)
    End Sub
    ' سوال هفتاد و نهم فصل هشتم گام به گام فرمول ساده

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        For i = 1 To n Step 1
            For j = 1 To n Step 1

                ' Marks only the diagonal cells in the first Int(n / 2) rows: n = 5 gives Int(2.5)
                ' = 2, so (1,1) and (2,2).
                If (i = j And i <= (Int(n / 2))) Then

                    a(i, j) = 1

                End If
            Next
        Next
    End Sub
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        ' سوال هشتاد ام
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        For i = 1 To n Step 1
            For j = 1 To n Step 1
                ' Marks the main diagonal; for odd n the center cell is set by both tests.
                If (i = j) Then
                    a(i, j) = 1

                End If
                ' Marks the anti-diagonal, e.g. n = 5 marks (1,5) to (5,1).
                If (i + j = n + 1) Then
                    a(i, j) = 1

                End If
            Next
        Next
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        For i = 1 To n Step 1
            For j = 1 To n Step 1
                ' Sets every cell on the outer border: first and last rows and columns.
                If (i = 1 Or i = n Or j = 1 Or j = n) Then
                    a(i, j) = 1

                End If
            Next
        Next
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Dim n As Integer
        Dim i As Integer
        Dim j As Integer
        Dim a(,) As Integer

        n = InputBox("enter n")
        ReDim a(n, n)
        For i = 1 To n Step 1
            For j = 1 To n Step 1
                ' Sets every cell in rows 2 and n - 1 and columns 2 and n - 1, including where
                ' they meet the edge, such as (2,1); n = 5 uses rows and columns 2 and 4.
                If (i = 2 Or i = n - 1 Or j = 2 Or j = n - 1) Then
                    a(i, j) = 1

                End If
            Next
        Next
    End Sub

End Class
