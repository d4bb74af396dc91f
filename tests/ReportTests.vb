' Runs Form1 as the program does, on the README's example input, and reads its report.
Public Class ReportTests

    ''' <summary>
    ''' Built once when the class is first used, so every test checks the same single run.
    ''' </summary>
    Private Shared ReadOnly Report As String() = RunForm()

    Private Shared Function RunForm() As String()
        ' A fresh random folder keeps runs from sharing files.
        Dim work = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim drive = Path.Combine(work, "d:")
        Directory.CreateDirectory(drive)
        For Each f In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "example"))
            File.Copy(f, Path.Combine(drive, Path.GetFileName(f)))
        Next
        ' An x below 1 in a For file prints no rows.
        File.WriteAllText(Path.Combine(drive, "940302.t01"), "-1")
        ' Set before the form is created, so the run starts from the work folder.
        Directory.SetCurrentDirectory(work)
        Using form As New Form1
            ' The report is read as soon as Show returns, so a1.txt must already be written by
            ' then.
            form.Show()
        End Using
        Return File.ReadAllLines(Path.Combine(drive, "a1.txt"))
    End Function

    Private Shared Sub AssertLines(first As Integer, ParamArray expected As String())
        ' Take returns fewer lines if the report is short, which makes the comparison fail.
        Assert.Equal(expected, Report.Skip(first).Take(expected.Length))
    End Sub

    <Fact>
    Public Sub HeaderComesFromTitle()
        AssertLines(0, "姓名：王小明" & vbTab & "准考證號碼：940301001", "座號：12" & vbTab & "日期：2026/12/16")
    End Sub

    <Fact>
    Public Sub Question1ChecksPalindromes()
        AssertLines(2, "第一題結果：121 is a palindrome", "第一題結果：1231 is not a palindrome",
                    "第一題結果：9876789 is a palindrome", "第一題結果：0 is a palindrome")
    End Sub

    <Fact>
    Public Sub Question2PrintsTriangles()
        ' Two of the four blocks print no rows, one of them from the -1 input. The last entry
        ' checks that question 3 starts at index 15.
        AssertLines(6, "第二題結果：", " 1 ", " 1  2 ", " 1  2  3 ", "第二題結果：",
                    "第二題結果：", " 1 ", " 1  2 ", "第二題結果：", "第三題結果：7 is a prime number")
    End Sub

    <Fact>
    Public Sub Question3ChecksPrimes()
        AssertLines(15, "第三題結果：7 is a prime number", "第三題結果：9 is not a prime number",
                    "第三題結果：25 is not a prime number", "第三題結果：2 is a prime number")
    End Sub

    <Fact>
    Public Sub Question4FindsSmallestBmi()
        AssertLines(19, "第四題結果：最小BMI值=21，正常", "第四題結果：最小BMI值=16，不正常",
                    "第四題結果：最小BMI值=25，正常", "第四題結果：最小BMI值=20，正常")
    End Sub

    <Fact>
    Public Sub Question5AddsMatrices()
        AssertLines(23, "第五題結果：", "[ 6  8 ]", "[ 10  12 ]", "第五題結果：", "[ 4 -8 ]", "[-4  12 ]",
                    "第五題結果：", "[ 1  1 ]", "[ 1  1 ]", "第五題結果：", "[ 11  22 ]", "[ 33  44 ]")
        ' 23 earlier lines plus 12 matrix lines make 35, so nothing follows the last matrix.
        Assert.Equal(35, Report.Length)
    End Sub

End Class
