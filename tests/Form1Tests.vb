Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Xunit
Imports 计算题出题器

' Two Form1s made at once race inside Mono's printer list.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests
    ''' <summary>
    ''' Group 1 takes the left side, one or more number-and-operator pairs ending in a number, with
    ''' full-width operators. Group 2 takes the digits after "=", which may follow up to two
    ''' whitespace characters and may be empty, as on a problem sheet. For "3 ＋ 4 = 7" the groups
    ''' are "3 ＋ 4" and "7".
    ''' </summary>
    Private Shared ReadOnly Item As New Regex("((?:\d+\s*[＋－×÷]\s*)+\d+)\s*=\s{0,2}(\d*)")

    Private Shared Function NewForm() As Form1
        Dim f As New Form1()
        ' PerformClick and Focus only act on controls that can be selected, so the form is shown
        ' before any test drives it.
        f.Show()
        Return f
    End Function

    ' The items of a sheet: the left side with its spacing dropped, and the written result.
    ' Brackets are dropped, so an answer-sheet item of 加减进阶 reads as a plain equation.
    Private Shared Function Items(sheet As String) As List(Of String())
        Dim text = sheet.Replace("（", "").Replace("）", "")
        ' Whitespace inside the left side is removed so that problem-sheet and answer-sheet items
        ' compare equal as strings. An unanswered item yields "" as its second entry.
        Return Item.Matches(text).Cast(Of Match)().Select(
            Function(m) New String() {Regex.Replace(m.Groups(1).Value, "\s", ""), m.Groups(2).Value}).ToList()
    End Function

    ' Checks each answer-sheet item, left to right (× and ÷ only come first), and returns its
    ' first number and result so that a test can check the range.
    Private Shared Function CheckAnswers(sheet As String) As List(Of Integer())
        Dim checkedItems As New List(Of Integer())
        For Each it In Items(sheet)
            ' The tokens alternate number, operator, number. For "2×3＋4" parts is
            ' {"2","×","3","＋","4"}, and the loop computes 2×3=6, then 6＋4=10.
            Dim parts = Regex.Matches(it(0), "\d+|[＋－×÷]").Cast(Of Match)().Select(Function(m) m.Value).ToArray()
            Dim value = CInt(parts(0))
            ' Step 2 puts p on each operator, with its right operand at p+1. The regex guarantees
            ' an odd count that ends with a number.
            For p = 1 To parts.Length - 1 Step 2
                Dim x = CInt(parts(p + 1))
                Select Case parts(p)
                    Case "＋" : value += x
                    Case "－" : value -= x
                    Case "×" : value *= x
                    Case "÷"
                        ' The remainder is checked before \= so that a division like 7÷2 fails the
                        ' test instead of being truncated to 3.
                        Assert.True(value Mod x = 0, it(0) & " does not divide exactly")
                        value \= x
                End Select
            Next
            ' AndAlso keeps CInt from running on an empty result, so a blank answer fails with
            ' this message rather than throwing.
            Assert.True(it(1) <> "" AndAlso value = CInt(it(1)), it(0) & " = " & it(1))
            ' The pair {first number, computed result} is what the range checks in the tests read.
            checkedItems.Add({CInt(parts(0)), value})
        Next
        Return checkedItems
    End Function

    ' Generates, checks the problem sheet's title and count, then shows the answer sheet, checks
    ' that it holds the same problems with right results, and returns its items.
    Private Shared Function MakeSheet(f As Form1, title As String, count As Integer) As List(Of Integer())
        f.Button1.PerformClick()
        Dim problems = f.RichTextBox1.Text
        Assert.Contains(title, problems)
        ' Each problem has exactly one "=", so counting "=" characters counts the problems.
        Assert.Equal(count, problems.Count(Function(ch) ch = "="c))
        ' Button4 puts the answer sheet into the same RichTextBox1, replacing the problem sheet.
        f.Button4.PerformClick()
        Dim answers = f.RichTextBox1.Text
        Assert.Contains(title, answers)
        Assert.Contains("答案纸", answers)
        Assert.Equal(count, answers.Count(Function(ch) ch = "="c))
        Dim answerItems = CheckAnswers(answers)
        Assert.Equal(count, answerItems.Count)
        ' Only 加减进阶 sheets skip this comparison. Every other title must list the same left sides,
        ' in the same order, on both sheets.
        If Not title.Contains("加减进阶") Then
            Assert.Equal(Items(problems).Select(Function(it) it(0)), Items(answers).Select(Function(it) it(0)))
        End If
        Return answerItems
    End Function

    <Fact>
    Public Sub BoxA_MakesProblemsWithinTheRange()
        Using f = NewForm()
            f.RadioButton2.Checked = True
            f.RadioButton6.Checked = True
            f.CheckBox1.Checked = True
            f.CheckBox2.Checked = True
            For Each it In MakeSheet(f, "20以内计算题 100道", 100)
                ' Here only the result is held to 0–20.
                Assert.InRange(it(1), 0, 20)
            Next
        End Using
        Using f = NewForm()
            f.RadioButton4.Checked = True
            f.CheckBox3.Checked = True
            f.CheckBox4.Checked = True
            For Each it In MakeSheet(f, "100以内计算题 50道", 50)
                ' Here the larger of the first number and the result must be within 100. For
                ' 60÷3=20 that is Max(60, 20) = 60, which is in range.
                Assert.InRange(Math.Max(it(0), it(1)), 0, 100)
            Next
        End Using
        ' At 50以内 × alone or ÷ alone has only 61 problems with both numbers 3 or more, fewer
        ' than the 100 asked for. Run on a thread of its own, so that a hang fails the test.
        For Each box In {"CheckBox3", "CheckBox4"}
            ' failure carries any exception, including a failed Assert, from the worker back to
            ' the test thread, where Assert.Null reports it.
            Dim failure As Exception = Nothing
            Dim worker As New Threading.Thread(
                Sub()
                    Try
                        Using f = NewForm()
                            f.RadioButton3.Checked = True
                            f.RadioButton6.Checked = True
                            ' Controls(box) looks the checkbox up inside GroupBox2 by its Name.
                            CType(f.GroupBox2.Controls(box), CheckBox).Checked = True
                            MakeSheet(f, "50以内计算题 100道", 100)
                        End Using
                    Catch ex As Exception
                        failure = ex
                    End Try
                End Sub) With {.IsBackground = True}
            worker.Start()
            ' Join returns False if the worker is still running after 60000 ms.
            Assert.True(worker.Join(60000), box & " alone at 50以内 never finishes 100道")
            Assert.Null(failure)
        Next
    End Sub

    <Fact>
    Public Sub BoxB_EachTypeMakesItsSheet()
        ' Each key is the Name of a radio button inside GroupBox4, and each value is the title its
        ' sheet must carry.
        Dim types = New Dictionary(Of String, String) From {
            {"RadioButton7", "10以内加减混合计算题 50道"},
            {"RadioButton8", "九九表乘法计算题 50道"},
            {"RadioButton9", "九九表除法计算题 50道"},
            {"RadioButton10", "20以内混合进阶题 50道"},
            {"RadioButton11", "20以内加减进阶题 50道"}}
        For Each type In types
            Using f = NewForm()
                ' Titles beginning with "20" also need RadioButton2 ticked. The other types are
                ' made with that box left as the form starts.
                If type.Value.StartsWith("20") Then f.RadioButton2.Checked = True
                CType(f.GroupBox4.Controls(type.Key), RadioButton).Checked = True
                MakeSheet(f, type.Value, 50)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub NothingTicked_ShowsTheMessageAndLeavesTheButtonsDisabled()
        Using f = NewForm()
            Dim shown = False
            ' PerformClick is expected not to return until the message window closes. The timer
            ' ticks on the UI thread while that window runs, closes it, and records what it said.
            Dim timer As New Timer() With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    ' Every open form other than f is taken as the message window. ToList copies
                    ' the list first, because closing a form changes Application.OpenForms.
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(o) o IsNot f).ToList()
                        ' The message is found by reading the window's private instance fields and
                        ' looking for the exact text.
                        shown = shown OrElse box.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Any(
                            Function(fi) "请至少在A框和B框内选择一项！".Equals(fi.GetValue(box)))
                        box.Close()
                        ' Stopping on the first tick keeps the timer from closing anything after
                        ' the click returns.
                        timer.Stop()
                    Next
                End Sub
            timer.Start()
            f.Button1.PerformClick()
            timer.Dispose()
            Assert.True(shown)
            ' A refused generate leaves the buttons that need a sheet disabled.
            Assert.False(f.Button2.Enabled)
            Assert.False(f.Button4.Enabled)
            Assert.False(f.Button5.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ShowAnswersAndShowProblems_SwitchTheSheets()
        Using f = NewForm()
            f.CheckBox1.Checked = True
            f.Button1.PerformClick()
            Dim problems = f.RichTextBox1.Text
            f.Button4.PerformClick()
            Assert.Contains("答案纸", f.RichTextBox1.Text)
            f.Button5.PerformClick()
            Assert.Equal(problems, f.RichTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Reset_ClearsTheChoicesAndKeepsTheRangeBoxUsable()
        Using f = NewForm()
            f.CheckBox1.Checked = True
            f.RadioButton8.Checked = True
            f.Button1.PerformClick()
            ' Button3 is expected to untick every choice, re-enable all three group boxes, clear
            ' the text and disable the sheet buttons, which the next four asserts check.
            f.Button3.PerformClick()
            Assert.False(f.CheckBox1.Checked OrElse f.RadioButton8.Checked)
            Assert.True(f.GroupBox1.Enabled AndAlso f.GroupBox2.Enabled AndAlso f.GroupBox4.Enabled)
            Assert.Equal("", f.RichTextBox1.Text)
            Assert.False(f.Button2.Enabled OrElse f.Button4.Enabled OrElse f.Button5.Enabled)
            ' A new generate after the reset must still work and take its range from RadioButton3.
            f.RadioButton3.Checked = True
            f.RadioButton7.Checked = True
            f.Button1.PerformClick()
            Assert.Contains("50以内加减混合计算题", f.RichTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Boxes_Interlock()
        Using f = NewForm()
            ' Focus alone, with nothing ticked, is enough to disable GroupBox4. After Button3
            ' re-enables everything, focusing a GroupBox4 button disables GroupBox2.
            f.CheckBox1.Focus()
            Assert.False(f.GroupBox4.Enabled)
            f.Button3.PerformClick()
            f.RadioButton7.Focus()
            Assert.False(f.GroupBox2.Enabled)
            ' In each pair, ticking the first button must disable GroupBox1 and ticking the second
            ' must enable it again. RadioButton8 and RadioButton9 disable it, while RadioButton7,
            ' RadioButton10 and RadioButton11 enable it.
            For Each pair In {({f.RadioButton8, f.RadioButton7}), ({f.RadioButton9, f.RadioButton10}), ({f.RadioButton8, f.RadioButton11})}
                pair(0).Checked = True
                Assert.False(f.GroupBox1.Enabled)
                pair(1).Checked = True
                Assert.True(f.GroupBox1.Enabled)
            Next
        End Using
    End Sub

    ' Needs the stand-in printer of stubs/printer.sh, which writes each job as a PDF in ~/PDF.
    <Fact>
    Public Sub Print_PrintsTheSheetShown()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Using f = NewForm()
            f.RadioButton8.Checked = True
            f.Button1.PerformClick()
            ' Each call prints whichever sheet is shown at that moment, so the answer sheet is
            ' printed only after Button4.
            Assert.Contains("九九表乘法计算题", PrintedText(f, folder))
            f.Button4.PerformClick()
            Assert.Contains("答案纸", PrintedText(f, folder))
        End Using
    End Sub

    ' Prints the sheet shown and reads back the text of the new PDF, waiting for it a few seconds.
    Private Shared Function PrintedText(f As Form1, folder As String) As String
        Directory.CreateDirectory(folder)
        ' Listing the PDFs already present means only a file created by this print is read.
        Dim before = Directory.GetFiles(folder, "*.pdf")
        f.Button2.PerformClick()
        Dim waited = Stopwatch.StartNew()
        Dim text = ""
        ' The loop polls every 200 ms for up to 15 seconds. It keeps going while pdftotext returns
        ' no text, and on timeout it returns "", which fails the caller's Assert.Contains.
        Do While text = "" AndAlso waited.Elapsed.TotalSeconds < 15
            Threading.Thread.Sleep(200)
            Dim pdf = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
            If pdf Is Nothing Then Continue Do
            ' With "-" as the output file, pdftotext writes the text to standard output. The path
            ' is quoted so that spaces in it survive.
            Dim start As New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Using run = Process.Start(start)
                ' Standard output is read to the end before WaitForExit, so a full output pipe
                ' cannot block the wait.
                text = run.StandardOutput.ReadToEnd().Trim()
                run.WaitForExit()
            End Using
        Loop
        Return text
    End Function
End Class
