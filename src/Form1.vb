''' <summary>
''' Runs five small exercises in sequence when the form loads. Each exercise reads its input from
''' text files on drive D and appends a labeled result line to d:\a1.txt. The output file is first
''' recreated with a header built from four values in d:\title.txt, and every later write reopens it
''' in Append mode, so the header has to be written first. Each exercise runs four times, on a .sm
''' file and then on .t01 to .t03, repeating the same computation with For, While and Do loop forms.
''' All file access goes through file number 1, so each open is closed before the next one starts.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' All the work happens inside the Load event, so the form appears only after every file has
    ''' been processed, and a missing input file raises an exception that stops the exercises after
    ''' it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim name, id, seat, day As String
        ' Input reads separated fields in order, so the title file must supply name, id, seat and
        ' day in that sequence.
        FileOpen(1, "d:\title.txt", OpenMode.Input)
        Input(1, name)
        Input(1, id)
        Input(1, seat)
        Input(1, day)
        FileClose(1)
        ' OpenMode.Output truncates d:\a1.txt, so each run starts a fresh report, and the later
        ' Append opens keep this header at the top.
        FileOpen(1, "d:\a1.txt", OpenMode.Output)
        PrintLine(1, "姓名：" & name & vbTab & "准考證號碼：" & id)
        PrintLine(1, "座號：" & seat & vbTab & "日期：" & day)
        FileClose(1)

        '第一站開始
        Dim G(10) As Integer
        ' Digits go into G from index 1 upward, least significant first, and index 0 is never
        ' used.
        Dim x, n, i, a As Integer

        '判斷迴文數


        FileOpen(1, "d:\940301.sm", OpenMode.Input)
        Input(1, x) '讀檔一定要注意流程 上開檔 下關檔 中間存入變數
        ' n is a working copy that the digit loop reduces to zero, while x keeps the original
        ' value for the report line.
        n = x
        FileClose(1)

        ' Each pass peels off the last digit. For 1234, G(1..4) becomes 4,3,2,1 and the loop exits
        ' with i = 4, the digit count. An input of 0 still stores one digit, giving i = 1.
        i = 1
        Do
            '取各位數值
            '比較大小先把數字取出來 分開個位數 存入易取出個數的變數
            a = n Mod 10 '得到個位數為幾
            G(i) = a '放入陣列
            n = n \ 10 '進位成十位數
            If n = 0 Then Exit Do '直到n為0為止表示已經取完了
            i = i + 1
        Loop While i < 100 ' 只能做到99 超出了以上的變數 只能寫死
        ' From here n holds the digit count and i becomes a mismatch flag, where 0 means no
        ' mismatch has been found.
        n = i
        i = 0
        ' Compares digit pairs from both ends toward the middle. For 12321, n = 5 and n \ 2 = 2,
        ' so G(1) is checked against G(5) and G(2) against G(4), and the middle digit is skipped.
        ' With one digit the range is empty and the number counts as a palindrome.
        For a = 1 To n \ 2 '判斷為什麼要分開來判斷 因為有9876789
            If G(a) <> G(n + 1 - a) Then
                i = 1
                Exit For
            End If
        Next
        ' Append keeps the header and the earlier results, and the flag from the loop chooses
        ' which message is written.
        FileOpen(1, "d:\a1.txt", OpenMode.Append)        '判斷迴文數結束
        If i = 0 Then
            PrintLine(1, "第一題結果：" & x & " is a palindrome")
        Else
            PrintLine(1, "第一題結果：" & x & " is not a palindrome")
        End If

        FileClose(1)

        ''以上為單一檔案 以下為讀取多筆資料

        FileOpen(1, "d:\940301.t01", OpenMode.Input)
        Input(1, x) '讀檔一定要注意流程 上開檔 下關檔 中間存入變數
        n = x
        FileClose(1)

        ' Same digit extraction and check as above, run on the next test file. G is overwritten
        ' only up to the new digit count, and the comparison reads only positions 1 to n, so
        ' leftovers from a longer earlier number are never read.
        i = 1
        Do
            '取各位數值
            '比較大小先把數字取出來 分開個位數 存入易取出個數的變數
            a = n Mod 10 '得到個位數為幾
            G(i) = a '放入陣列
            n = n \ 10 '進位成十位數
            If n = 0 Then Exit Do '直到n為0為止表示已經取完了
            i = i + 1
        Loop While i < 100 ' 只能做到99 超出了以上的變數 只能寫死
        n = i
        i = 0
        For a = 1 To n \ 2 '判斷為什麼要分開來判斷 因為有9876789
            If G(a) <> G(n + 1 - a) Then
                i = 1
                Exit For
            End If
        Next
        FileOpen(1, "d:\a1.txt", OpenMode.Append)        '判斷迴文數結束
        If i = 0 Then
            PrintLine(1, "第一題結果：" & x & " is a palindrome")
        Else
            PrintLine(1, "第一題結果：" & x & " is not a palindrome")
        End If
        FileClose(1)


        ''以上二步為一次讀取多筆資料
        FileOpen(1, "d:\940301.t02", OpenMode.Input)
        Input(1, x) '讀檔一定要注意流程 上開檔 下關檔 中間存入變數
        n = x
        FileClose(1)

        i = 1
        ' While form of the same loop: the condition is tested before each pass, and the Exit
        ' While at zero leaves i equal to the digit count.
        While i <= 99
            a = n Mod 10 '得到個位數為幾
            G(i) = a '放入陣列
            n = n \ 10 '進位成十位數
            If n = 0 Then Exit While '直到n為0為止表示已經取完了
            i = i + 1
        End While
        n = i
        i = 0
        a = 1
        ' a is advanced by hand here. For a single digit, n \ 2 is 0 and the body never runs.
        While a <= n \ 2 '判斷為什麼要分開來判斷 因為有9876789
            If G(a) <> G(n + 1 - a) Then
                i = 1
                Exit While
            End If
            a = a + 1
        End While
        FileOpen(1, "d:\a1.txt", OpenMode.Append)        '判斷迴文數結束
        If i = 0 Then
            PrintLine(1, "第一題結果：" & x & " is a palindrome")
        Else
            PrintLine(1, "第一題結果：" & x & " is not a palindrome")
        End If
        FileClose(1)
        '三行換到每行讀到
        FileOpen(1, "d:\940301.t03", OpenMode.Input)
        Input(1, x) '讀檔一定要注意流程 上開檔 下關檔 中間存入變數
        n = x
        FileClose(1)

        i = 1
        Do
            a = n Mod 10 '得到個位數為幾
            G(i) = a '放入陣列
            n = n \ 10 '進位成十位數
            If n = 0 Then Exit Do '直到n為0為止表示已經取完了
            i = i + 1
        Loop While i <= 99 ' 只能做到99 超出了以上的變數 只能寫死
        n = i
        i = 0
        a = 1
        ' Do...Loop While runs its body before the first test, so a single digit still compares
        ' G(1) with itself, which matches and keeps the result a palindrome.
        Do
            If G(a) <> G(n + 1 - a) Then
                i = 1
                Exit Do
            End If
            a = a + 1
        Loop While a <= n \ 2  '判斷為什麼要分開來判斷 因為有9876789
        FileOpen(1, "d:\a1.txt", OpenMode.Append)        '判斷迴文數結束
        If i = 0 Then
            PrintLine(1, "第一題結果：" & x & " is a palindrome")
        Else
            PrintLine(1, "第一題結果：" & x & " is not a palindrome")
        End If
        FileClose(1)

        '第一站结束



        ''''''''以上為第一題''''''''''''''''''''''''

        '第二題開始
        FileOpen(1, "d:\940302.sm", OpenMode.Input)
        ' x is the number of rows in the triangle that follows.
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第二題結果：")
        ' Row a prints 1 through a, and PrintLine then ends the row. For x = 3 the rows are 1,
        ' then 1 2, then 1 2 3. An x of 0 or less prints only the heading.
        For a = 1 To x
            For i = 1 To a
                Print(1, i)
            Next
            PrintLine(1, "")
        Next
        FileClose(1)


        FileOpen(1, "d:\940302.t01", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第二題結果：")
        For a = 1 To x
            For i = 1 To a
                Print(1, i)
            Next
            PrintLine(1, "")
        Next
        FileClose(1)

        FileOpen(1, "d:\940302.t02", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第二題結果：")
        a = 1
        While a <= x
            i = 1
            While i <= a
                Print(1, i)
                i = i + 1
            End While
            PrintLine(1, "")
            a = a + 1
        End While
        FileClose(1)

        FileOpen(1, "d:\940302.t03", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第二題結果：")

        a = 1
        ' Do While tests first, so an x below 1 prints no rows. The inner Do...Loop While can
        ' safely run once without a test because a is at least 1 there.
        Do While a <= x
            i = 1
            Do
                Print(1, i)
                i = i + 1
            Loop While i <= a
            PrintLine(1, "")
            a = a + 1
        Loop
        FileClose(1)
        '---------------第二站結束-----------------
        FileOpen(1, "d:\940303.sm", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        n = 0
        ' Any divisor from 2 to x-1 marks x as not prime. For x=2 the range is empty, so 2 is
        ' reported as prime. A number below 2 is never prime.
        For a = 2 To x - 1
            If x Mod a = 0 Then
                n = 1
                Exit For
            End If
        Next
        ' The x > 1 test keeps 0, 1 and negatives out of the prime case, because for them the
        ' divisor loop never runs and n stays 0.
        If n = 0 And x > 1 Then
            PrintLine(1, "第三題結果：" & x & " is a prime number")
        Else
            PrintLine(1, "第三題結果：" & x & " is not a prime number")
        End If
        FileClose(1)
        '----------------------------------------------------------------------------------------------------
        FileOpen(1, "d:\940303.t01", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        ' n is reset because it still holds the divisor flag left by the previous file.
        n = 0
        For a = 2 To x - 1
            If x Mod a = 0 Then
                n = 1
                Exit For
            End If
        Next
        If n = 0 And x > 1 Then
            PrintLine(1, "第三題結果：" & x & " is a prime number")
        Else
            PrintLine(1, "第三題結果：" & x & " is not a prime number")
        End If
        FileClose(1)

        FileOpen(1, "d:\940303.t02", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        n = 0
        a = 2
        While a <= x - 1
            If x Mod a = 0 Then
                n = 1
                Exit While
            End If
            a = a + 1
        End While
        If n = 0 And x > 1 Then
            PrintLine(1, "第三題結果：" & x & " is a prime number")
        Else
            PrintLine(1, "第三題結果：" & x & " is not a prime number")
        End If
        FileClose(1)

        FileOpen(1, "d:\940303.t03", OpenMode.Input)
        Input(1, x)
        FileClose(1)

        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        n = 0
        a = 2
        Do While a <= x - 1
            If x Mod a = 0 Then
                n = 1
                Exit Do
            End If
            a = a + 1
        Loop
        If n = 0 And x > 1 Then
            PrintLine(1, "第三題結果：" & x & " is a prime number")
        Else
            PrintLine(1, "第三題結果：" & x & " is not a prime number")
        End If
        FileClose(1)
        '-----------第三站比較合理的寫法 不能在for寫太多東西 會一直執行 拉出來怕錯過 但最好 不能太多if 要做事情 要寫在for內-----------

        Dim k As Double
        ' Indices 1 to 3 are used; bmi(0) stays unused.
        Dim bmi(3) As Integer
        ' Each input file supplies three height and weight pairs, read alternately. Height is
        ' divided by 100 below to turn it into meters.
        Dim height, w, minbmi As Integer
        FileOpen(1, "d:\940304.sm", OpenMode.Input)
        For a = 1 To 3
            Input(1, height)
            Input(1, w)
            k = height / 100 'bmi要用m算出來的基本數值 m^2
            ' Dividing by k squared gives the BMI as a Double, which is rounded when stored in the
            ' Integer array. For 170 and 65, k = 1.7 and 65 / 2.89 ≈ 22.49, stored as 22.
            bmi(a) = w / (k * k)
        Next
        FileClose(1)
        ' The minimum starts at the first entry and is lowered by each smaller one that follows.
        ' Every file fills all three entries, so no stale value from an earlier file is compared.
        minbmi = bmi(1)
        For a = 2 To 3
            If minbmi > bmi(a) Then minbmi = bmi(a)
        Next
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        ' The range check uses the rounded integer, so a raw BMI of 25.4 becomes 25 and counts as
        ' normal.
        If 20 <= minbmi And minbmi <= 25 Then '判斷
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，正常")
        Else
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，不正常")
        End If
        FileClose(1)

        FileOpen(1, "d:\940304.t01", OpenMode.Input)
        For a = 1 To 3
            Input(1, height)
            Input(1, w)
            k = height / 100 'bmi要用m算出來的基本數值 m^2
            bmi(a) = w / (k * k)
        Next
        FileClose(1)
        minbmi = bmi(1)
        For a = 2 To 3
            If minbmi > bmi(a) Then minbmi = bmi(a)
        Next
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        If 20 <= minbmi And minbmi <= 25 Then '判斷
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，正常")
        Else
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，不正常")
        End If
        FileClose(1)


        FileOpen(1, "d:\940304.t02", OpenMode.Input)
        a = 1
        While a <= 3
            Input(1, height)
            Input(1, w)
            k = height / 100 'bmi要用m算出來的基本數值 m^2
            bmi(a) = w / (k * k)
            a = a + 1
        End While
        FileClose(1)
        minbmi = bmi(1)
        a = 2
        While a <= 3
            If minbmi > bmi(a) Then minbmi = bmi(a)
            a = a + 1
        End While
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        If 20 <= minbmi And minbmi <= 25 Then '判斷
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，正常")
        Else
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，不正常")
        End If
        FileClose(1)

        FileOpen(1, "d:\940304.t03", OpenMode.Input)
        a = 1
        ' The test follows each pass and a starts at 1, so this reads exactly three pairs, the
        ' same as the For version.
        Do
            Input(1, height)
            Input(1, w)
            k = height / 100 'bmi要用m算出來的基本數值 m^2
            bmi(a) = w / (k * k)
            a = a + 1
        Loop While a <= 3
        FileClose(1)
        minbmi = bmi(1)
        a = 2
        Do
            If minbmi > bmi(a) Then minbmi = bmi(a)
            a = a + 1
        Loop While a <= 3
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        If 20 <= minbmi And minbmi <= 25 Then '判斷
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，正常")
        Else
            PrintLine(1, "第四題結果：最小BMI值=" & minbmi & "，不正常")
        End If
        FileClose(1)
        '---------第四題結束------
        Dim A1(2, 2) As Integer
        ' Each 2x2 matrix uses indices 1 and 2 only, and row 0 and column 0 stay unused.
        Dim B1(2, 2) As Integer
        Dim c1(2, 2) As Integer
        FileOpen(1, "d:\940305.sm", OpenMode.Input)
        ' Values are read row by row, all of A1 first and then all of B1, so the file must list
        ' eight numbers in that order.
        Input(1, A1(1, 1))
        Input(1, A1(1, 2))
        Input(1, A1(2, 1))
        Input(1, A1(2, 2))
        Input(1, B1(1, 1))
        Input(1, B1(1, 2))
        Input(1, B1(2, 1))
        Input(1, B1(2, 2))
        FileClose(1)
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第五題結果：")
        ' Adds the matrices element by element and prints each result row between brackets. For A1
        ' = [1 2; 3 4] and B1 = [5 6; 7 8] the rows are 6 8 and 10 12.
        For a = 1 To 2
            Print(1, "[")
            For i = 1 To 2
                c1(a, i) = A1(a, i) + B1(a, i)
                Print(1, c1(a, i))
            Next
            PrintLine(1, "]")
        Next
        FileClose(1)

        ' c1 is fully overwritten for each file, so it needs no reset between the test runs.
        FileOpen(1, "d:\940305.t01", OpenMode.Input)
        Input(1, A1(1, 1))
        Input(1, A1(1, 2))
        Input(1, A1(2, 1))
        Input(1, A1(2, 2))
        Input(1, B1(1, 1))
        Input(1, B1(1, 2))
        Input(1, B1(2, 1))
        Input(1, B1(2, 2))
        FileClose(1)
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第五題結果：")
        For a = 1 To 2
            Print(1, "[")
            For i = 1 To 2
                c1(a, i) = A1(a, i) + B1(a, i)
                Print(1, c1(a, i))
            Next
            PrintLine(1, "]")
        Next
        FileClose(1)

        FileOpen(1, "d:\940305.t02", OpenMode.Input)
        Input(1, A1(1, 1))
        Input(1, A1(1, 2))
        Input(1, A1(2, 1))
        Input(1, A1(2, 2))
        Input(1, B1(1, 1))
        Input(1, B1(1, 2))
        Input(1, B1(2, 1))
        Input(1, B1(2, 2))
        FileClose(1)
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第五題結果：")
        a = 1
        While a <= 2
            Print(1, "[")
            i = 1
            While i <= 2
                c1(a, i) = A1(a, i) + B1(a, i)
                Print(1, c1(a, i))
                i = i + 1
            End While
            PrintLine(1, "]")
            a = a + 1
        End While
        FileClose(1)

        FileOpen(1, "d:\940305.t03", OpenMode.Input)
        Input(1, A1(1, 1))
        Input(1, A1(1, 2))
        Input(1, A1(2, 1))
        Input(1, A1(2, 2))
        Input(1, B1(1, 1))
        Input(1, B1(1, 2))
        Input(1, B1(2, 1))
        Input(1, B1(2, 2))
        FileClose(1)
        FileOpen(1, "d:\a1.txt", OpenMode.Append)
        PrintLine(1, "第五題結果：")
        a = 1
        ' Both Do...Loop While levels run their bodies before testing. This matches the For
        ' version because both counters start at 1 and the bound is 2.
        Do
            Print(1, "[")
            i = 1
            Do
                c1(a, i) = A1(a, i) + B1(a, i)
                Print(1, c1(a, i))
                i = i + 1
            Loop While i <= 2
            PrintLine(1, "]")
            a = a + 1
        Loop While a <= 2
        FileClose(1)

        '---------------第五題結束---------------
    End Sub

End Class
