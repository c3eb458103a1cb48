' Builds printable arithmetic drill sheets from the options chosen on the form. The Button1
' handler reads the number range, the problem count and the problem type, then generates random
' problems. Each problem is appended to two parallel strings: titext for the blank sheet and DaAn
' for the answer sheet, padded the same way so the two line up. Both strings are kept in public
' fields, so later clicks can swap them into RichTextBox1 without regenerating: Button4 shows DaAn
' and Button5 shows titext again. Printing draws whatever RichTextBox1 holds at that moment, and
' Button3 clears the choices and disables the print and view buttons until Button1 succeeds again.
Imports System.Drawing.Printing
Public Class Form1
    ''' <summary>
    ''' Answer-sheet text. Only a successful Button1 click rebuilds it, and Button4 reads it, so it
    ''' keeps the last generated sheet even after Button3 resets the form.
    ''' </summary>
    Public DaAn As String
    ''' <summary>
    ''' Problem-sheet text, built step by step alongside DaAn. Button1 and Button5 put it into
    ''' RichTextBox1, and after a rejected click it still holds the previous sheet.
    ''' </summary>
    Public titext As String
    ''' <summary>
    ''' Generates one complete sheet per click. The operation check boxes can be combined, but
    ''' RadioButton7 to RadioButton11 are only consulted when no check box is ticked. In that case
    ''' the first checked one, in order 7 to 11, decides the mode.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '变量声明
        Dim midbiao As New ArrayList(7)
        ' Problem texts already used on this sheet. Branches add to it only when DW1 > 10 (for ×
        ' and ÷ only when DW1 > 20), so the retry loops reject repeats only at those ranges.
        Dim wenti As New ArrayList(110)
        Dim DW1 '数值范围
        Dim DW2 '题目数量
        ' These are untyped Object variables. a, b and c hold operands; j, k and m hold the spaces
        ' before each operand; n (q in the RadioButton10 mode, where n is an operand) holds the
        ' spaces after an answer; g and h pick the operator pattern; i counts retries.
        Dim a
        Dim b
        Dim c
        Dim f
        Dim g
        Dim h
        Dim i
        Dim j
        Dim k
        Dim m
        Dim n
        Dim q
        ' f is the number of the problem being built. Every loop runs Do Until f = DW2 + 1, so a
        ' sheet gets exactly DW2 problems, and f Mod 5 or f Mod 3 decides where each row ends.
        f = 1

        '如果是选出题器的，运行方法
        wenti.Clear()
        '选择数值范围
        Select Case True
            ' DW1 bounds both operands and results. Operands are drawn with Int(Rnd() * DW1), so
            ' range 10 gives 0 to 9 and range 100 gives 0 to 99.
            Case RadioButton1.Checked
                DW1 = 10
            Case RadioButton2.Checked
                DW1 = 20
            Case RadioButton3.Checked
                DW1 = 50
            Case RadioButton4.Checked
                DW1 = 100

        End Select
        '选择题目数量
        Select Case True
            ' DW2 is the problem count, 50 or 100. At five problems per row that makes 10 or 20
            ' rows; at three per row it makes 17 or 34 rows, with a short last row.
            Case RadioButton5.Checked
                DW2 = 50
            Case RadioButton6.Checked
                DW2 = 100
        End Select

        '选择出题类型
        If CheckBox1.CheckState = CheckState.Checked Then
            ' Codes are added in check-box order, and midbiao(h) is matched against these values
            ' in the Select Case below.
            midbiao.Add(0)
        End If
        If CheckBox2.CheckState = CheckState.Checked Then
            midbiao.Add(1)
        End If
        If CheckBox3.CheckState = CheckState.Checked Then
            midbiao.Add(2)
        End If
        If CheckBox4.CheckState = CheckState.Checked Then
            midbiao.Add(3)
        End If
        ' The sheet is built only if at least one operation check box or one of RadioButton7 to
        ' RadioButton11 is selected. Otherwise only the message is shown and the buttons are left
        ' as they were.
        If midbiao.Count = 0 And RadioButton7.Checked = False And RadioButton8.Checked = False And RadioButton9.Checked = False And RadioButton10.Checked = False And RadioButton11.Checked = False Then
            MessageBox.Show("请至少在A框和B框内选择一项！")
        Else
        '如果有种类选择的，即不是单纯的10以内乘法，则运行下面的出题器。
        If (midbiao.Count <> 0) Then
            ' Both headers carry the same range and count, so the problem sheet and the answer
            ' sheet get matching titles. Str puts a leading space before non-negative numbers.
            titext = "               " & Str(DW1) & "以内计算题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
            DaAn = "               " & Str(DW1) & "以内计算题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
            Do Until f = DW2 + 1
                ' Randomize reseeds from the system timer before every draw in this handler.
                Randomize()
                a = Int(Rnd() * DW1)
                b = Int(Rnd() * DW1)
                ' With two ticked operations, Rnd() * 2 truncates to 0 or 1, and midbiao at that
                ' index gives the operation code.
                h = Int(Rnd() * midbiao.Count)
                Select Case midbiao(h)
                    Case 0
                        '++++++++++++++++++加法出题
                        m = 2
                        ' Redraws until the sum stays within DW1 and the problem is new to wenti.
                        ' For example, DW1 = 20 with a = 13 and b = 9 gives 22 and is redrawn; 13
                        ' and 6 is kept.
                        Do Until wenti.Contains(Str(a) + " + " + Str(b) + " = ") = False And a + b <= DW1
                            Randomize()
                            a = Int(Rnd() * DW1)
                            b = Int(Rnd() * DW1)
                        Loop
                        ' j and k add one space before a one-digit operand, so a and b each take
                        ' the same width whether they have one digit or two. n pads after the
                        ' answer in the same way.
                        If a > 9 Then
                            j = 0
                        Else
                            j = 1
                        End If
                        If b > 9 Then
                            k = 0
                        Else
                            k = 1
                        End If
                        If a + b > 9 Then
                            n = 2
                        Else
                            n = 3
                        End If
                        ' Only this branch records the key, which is why the duplicate test in the
                        ' retry loop has any effect at ranges above 10.
                        If DW1 > 10 Then
                            wenti.Add(Str(a) + " + " + Str(b) + " = ")
                            titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " = " + Space(5)
                            ' The answer cell matches the blank cell: Str(7) + Space(3) and
                            ' Str(12) + Space(2) are both five characters, the same as Space(5) on
                            ' the problem sheet, so columns line up on both sheets.
                            DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(n)
                        Else
                            titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " = " + Space(5)
                            DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(n)
                        End If

                        ' Two line breaks after every fifth problem give rows of five separated by
                        ' a blank line, closing rows after problems 5, 10, 15 and so on.
                        If f Mod 5 = 0 Then
                            titext = titext + vbCrLf + vbCrLf
                            DaAn = DaAn + vbCrLf + vbCrLf
                        End If
                        ' f rises only after a problem has been written, and every case ends this
                        ' way, so the loop count equals the number of problems on the sheet.
                        f = f + 1
                    Case 1
                        '++++++++++++++++++++减法出题
                        m = 2
                        ' a - b >= 0 keeps answers non-negative. Since a is below DW1, the answer
                        ' is too, so no upper check is needed.
                        Do Until wenti.Contains(Str(a) + " －" + Str(b) + " = ") = False And a - b >= 0
                            Randomize()
                            a = Int(Rnd() * DW1)
                            b = Int(Rnd() * DW1)
                        Loop
                        If a > 9 Then
                            j = 0
                        Else
                            j = 1
                        End If
                        If b > 9 Then
                            k = 0
                        Else
                            k = 1
                        End If
                        ' Two spaces follow a two-digit answer and three follow a one-digit one,
                        ' matching the Space(5) cell on the problem sheet.
                        If a - b > 9 Then
                            n = 2
                        Else
                            n = 3
                        End If
                        If DW1 > 10 Then
                            wenti.Add(Str(a) + " －" + Str(b) + " = ")
                            titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " = " + Space(5)
                            DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(n)
                        ElseIf DW1 = 10 Then
                            titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " = " + Space(5)
                            DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(n)
                        End If
                        If f Mod 5 = 0 Then
                            titext = titext + vbCrLf + vbCrLf
                            DaAn = DaAn + vbCrLf + vbCrLf
                        End If
                        f = f + 1
                    Case 2
                        '+++++++++++++++++++乘法出题
                        m = 2
                        ' For ranges 50 and 100 the operands are drawn small and retried until the
                        ' product fits. DW1 = 50 gives 3..17 each (Int(Rnd*15)+3), and DW1 = 100
                        ' gives 3..32. Factors 0, 1 and 2 never appear in this branch. Range 50
                        ' has only 61 such products, so i counts the draws and after 10000 a
                        ' repeat is taken rather than looping for ever on a 100-problem sheet.
                        If DW1 > 20 Then
                            i = 0
                            Do
                                Randomize()
                                a = Int(Rnd() * DW1 * 0.3) + 3
                                b = Int(Rnd() * DW1 * 0.3) + 3
                                i = i + 1
                            Loop Until (wenti.Contains(Str(a) + " ×" + Str(b) + " = ") = False Or i > 10000) And a * b <= DW1
                                If a > 9 Then
                                    j = 0
                                Else
                                    j = 1
                                End If
                                If b > 9 Then
                                    k = 0
                                Else
                                    k = 1
                                End If
                                ' Products of 10 or more get two trailing spaces and smaller ones
                                ' three, the same cell width as for + and −.
                                If a * b > 9 Then
                                    n = 2
                                Else
                                    n = 3
                                End If
                                wenti.Add(Str(a) + " ×" + Str(b) + " = ")
                                titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " = " + Space(5)
                                DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " = " + Str(a * b) + Space(n)

                        Else
                            ' At ranges 10 and 20 the operands come straight from the draw at the
                            ' top of the loop, each 0 to DW1 - 1, with no retry and no key
                            ' recorded.
                            If a > 9 Then
                                j = 0
                            Else
                                j = 1
                            End If
                            If b > 9 Then
                                k = 0
                            Else
                                k = 1
                            End If
                            If a * b > 9 Then
                                n = 2
                            Else
                                n = 3
                            End If

                            titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " = " + Space(5)
                            DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " = " + Str(a * b) + Space(n)
                        End If
                        If f Mod 5 = 0 Then
                            titext = titext + vbCrLf + vbCrLf
                            DaAn = DaAn + vbCrLf + vbCrLf
                        End If
                        f = f + 1
                    Case 3
                        '+++++++++++++++++++除法出题
                        m = 2
                        ' Division is generated backwards from a product. The dividend shown is
                        ' a*b, the divisor is a and the answer is b, so every problem divides
                        ' exactly. Here a and b are 3 or more; e.g. a = 4, b = 7 gives 28 ÷ 4 = 7
                        ' at range 50. Range 50 has only 61 such problems, so as for × a repeat
                        ' is taken after 10000 draws.
                        If DW1 > 20 Then
                            i = 0
                            Do
                                Randomize()
                                ' Unlike the × branch, these draws span 3 to DW1 + 2, so most
                                ' pairs fail a * b <= DW1 and are redrawn. At range 50, a = 3
                                ' allows b up to 16.
                                a = Int(Rnd() * DW1) + 3
                                b = Int(Rnd() * DW1) + 3
                                i = i + 1
                            Loop Until (wenti.Contains(Str(a * b) + " ÷" + Str(a) + " = ") = False Or i > 10000) And a * b <= DW1
                                ' The dividend a * b comes first on the line, so j depends on it;
                                ' k depends on the divisor a, and n on the answer b.
                                If a * b > 9 Then
                                    j = 0
                                Else
                                    j = 1
                                End If
                                If a > 9 Then
                                    k = 0
                                Else
                                    k = 1
                                End If
                                If b > 9 Then
                                    n = 2
                                Else
                                    n = 3
                                End If
                                ' The key is written dividend-first, the same text the retry loop
                                ' searches for with Contains.
                                wenti.Add(Str(a * b) + " ÷" + Str(a) + " = ")
                                titext = titext + Space(j) + Str(a * b) + " ÷" + Space(k) + Str(a) + " = " + Space(5)
                                DaAn = DaAn + Space(j) + Str(a * b) + " ÷" + Space(k) + Str(a) + " = " + Str(b) + Space(n)

                        Else
                            ' Ranges 10 and 20: the same backward construction, with operands from
                            ' 0 to DW1 - 1.
                            Do
                                Randomize()
                                a = Int(Rnd() * DW1)
                                b = Int(Rnd() * DW1)
                            Loop Until wenti.Contains(Str(a * b) + " ÷" + Str(a) + " = ") = False And a * b <= DW1 And a <> 0
                            If a * b > 9 Then
                                j = 0
                            Else
                                j = 1
                            End If
                            If a > 9 Then
                                k = 0
                            Else
                                k = 1
                            End If
                            If b > 9 Then
                                n = 2
                            Else
                                n = 3
                            End If

                            titext = titext + Space(j) + Str(a * b) + " ÷" + Space(k) + Str(a) + " = " + Space(5)
                            DaAn = DaAn + Space(j) + Str(a * b) + " ÷" + Space(k) + Str(a) + " = " + Str(b) + Space(n)
                        End If
                        If f Mod 5 = 0 Then
                            titext = titext + vbCrLf + vbCrLf
                            DaAn = DaAn + vbCrLf + vbCrLf
                        End If
                        f = f + 1
                End Select
            Loop
        Else

            '如果是十以内乘法的话，直接使用下面的语句。即乘法算题器
            '+++++++++++++++++++统一标题，十以内加减乘除的算题器
            f = 1
            '只有十以内加减的题
            If RadioButton7.Checked = True Then
                titext = "               " & Str(DW1) & "以内加减混合计算题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
                DaAn = "               " & Str(DW1) & "以内加减混合计算题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
                ' Three-term add and subtract mode. Each problem is wider, so rows hold three
                ' problems instead of five.
                Do Until f = DW2 + 1
                    Randomize()
                    ' g picks the first operator (0 plus, 1 minus) and h picks the second (5 plus,
                    ' 6 minus), giving four equally likely patterns.
                    g = Int(Rnd() * 2)
                    h = Int(Rnd() * 2) + 5
                    a = Int(Rnd() * DW1)
                    b = Int(Rnd() * DW1)
                    c = Int(Rnd() * DW1)
                    Select Case g
                        Case 0
                            Select Case h
                                Case 5
                                    '加法和
                                    Do Until wenti.Contains(Str(a) + " ＋" + Str(b) + " ＋" + Str(c) + " = ") = False And a + b + c <= DW1
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                        c = Int(Rnd() * DW1)
                                    Loop
                                    ' j, k and m pad a, b and c to equal width. n is 4 or 5, so
                                    ' Str(answer) + Space(n) is seven characters, matching the
                                    ' Space(7) blank on the problem sheet.
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If c < 10 Then
                                        m = 1
                                    Else
                                        m = 0
                                    End If
                                    If a + b + c > 9 Then
                                        n = 4
                                    Else
                                        n = 5
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add(Str(a) + " ＋" + Str(b) + " ＋" + Str(c) + " = ")
                                        titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Str(a + b + c) + Space(n)
                                    Else
                                        titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Str(a + b + c) + Space(n)

                                    End If
                                    ' Three problems per row here, because three-term problems
                                    ' take more width.
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                                Case 6
                                    '加减混合
                                    Do Until wenti.Contains(Str(a) + " ＋" + Str(b) + " －" + Str(c) + " = ") = False And a + b - c >= 0 And a + b - c <= DW1
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                        c = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If c < 10 Then
                                        m = 1
                                    Else
                                        m = 0
                                    End If
                                    ' Both branches compute n the same way; only the DW1 > 10
                                    ' branch records the key.
                                    If DW1 > 10 Then
                                        If a + b - c > 9 Then
                                            n = 4
                                        Else
                                            n = 5
                                        End If
                                        wenti.Add(Str(a) + " ＋" + Str(b) + " －" + Str(c) + " = ")
                                        titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Str(a + b - c) + Space(n)
                                    Else
                                        If a + b - c > 9 Then
                                            n = 4
                                        Else
                                            n = 5
                                        End If
                                        titext = titext + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Str(a + b - c) + Space(n)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                            End Select
                        Case 1
                            Select Case h
                                Case 5
                                    '减法加法
                                    Do Until wenti.Contains(Str(a) + " －" + Str(b) + " ＋" + Str(c) + " = ") = False And a - b >= 0 And a - b + c <= DW1
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                        c = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If c < 10 Then
                                        m = 1
                                    Else
                                        m = 0
                                    End If
                                    If a - b + c > 9 Then
                                        n = 4
                                    Else
                                        n = 5
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add(Str(a) + " －" + Str(b) + " ＋" + Str(c) + " = ")
                                        titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Str(a - b + c) + Space(n)
                                    Else
                                        titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " ＋" + Space(m) + Str(c) + " = " + Str(a - b + c) + Space(n)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                                Case 6
                                    '减法减法
                                    Do Until wenti.Contains(Str(a) + " －" + Str(b) + " －" + Str(c) + " = ") = False And a - b >= 0 And a - b - c >= 0
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                        c = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If c < 10 Then
                                        m = 1
                                    Else
                                        m = 0
                                    End If
                                    If DW1 > 10 Then
                                        If a - b - c > 9 Then
                                            n = 4
                                        Else
                                            n = 5
                                        End If
                                        wenti.Add(Str(a) + " －" + Str(b) + " －" + Str(c) + " = ")
                                        titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Str(a - b - c) + Space(n)
                                    Else
                                        If a - b - c > 9 Then
                                            n = 4
                                        Else
                                            n = 5
                                        End If
                                        titext = titext + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Space(7)
                                        DaAn = DaAn + Space(j) + Str(a) + " －" + Space(k) + Str(b) + " －" + Space(m) + Str(c) + " = " + Str(a - b - c) + Space(n)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                            End Select
                    End Select
                Loop
            ElseIf RadioButton8.Checked = True Then
                '++++++++++++++++单独出九九表乘法题
                titext = "               " & "九九表乘法计算题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
                ' The times-table sheets leave DW1 out of their headers and do not use it for
                ' operands.
                DaAn = "               " & "九九表乘法计算题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
                Do Until f = DW2 + 1
                    Randomize()
                    ' Operands run 1 to 9. No key is recorded, so the same problem can appear more
                    ' than once on a sheet.
                    a = Int(Rnd() * 9 + 1)
                    b = Int(Rnd() * 9 + 1)
                    ' Spacing here is fixed, one space before a and after b, because both operands
                    ' always have one digit.
                    titext = titext + Space(1) + Str(a) + " ×" + Str(b) + Space(1) + " = " + Space(5)
                    If a * b > 9 Then
                        n = 2
                    Else
                        n = 3
                    End If
                    DaAn = DaAn + Space(1) + Str(a) + " ×" + Str(b) + Space(1) + " = " + Str(a * b) + Space(n)
                    If f Mod 5 = 0 Then
                        titext = titext + vbCrLf + vbCrLf
                        DaAn = DaAn + vbCrLf + vbCrLf
                    End If
                    f = f + 1
                Loop

            ElseIf RadioButton9.Checked = True Then
                '++++++++++++++++单独出九九表除法题
                titext = "               " & "九九表除法计算题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
                DaAn = "               " & "九九表除法计算题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
                Do Until f = DW2 + 1
                    Randomize()
                    ' a and b run 2 to 9. The dividend shown is a * b, the divisor is b and the
                    ' answer is a, so every division is exact; for example, a = 6 and b = 7 gives
                    ' 42 ÷ 7 = 6.
                    a = Int(Rnd() * 8 + 2)
                    b = Int(Rnd() * 8 + 2)
                    ' Only the dividend can have two digits, so it alone gets the variable leading
                    ' space.
                    If a * b > 9 Then
                        j = 0
                    Else
                        j = 1
                    End If
                    ' a / b is at most 9 / 2 = 4.5 here, so n comes out as 3, the width for a
                    ' one-digit answer.
                    If a / b > 9 Then
                        n = 2
                    Else
                        n = 3
                    End If

                    titext = titext + Space(j) + Str(a * b) + " ÷" + Str(b) + Space(1) + " = " + Space(5)
                    DaAn = DaAn + Space(j) + Str(a * b) + " ÷" + Str(b) + Space(1) + " = " + Str(a) + Space(n)
                    If f Mod 5 = 0 Then
                        titext = titext + vbCrLf + vbCrLf
                        DaAn = DaAn + vbCrLf + vbCrLf
                    End If
                    f = f + 1
                Loop
            ElseIf RadioButton10.Checked = True Then
                '+++++++++++++++++乘法给加减的进阶题
                titext = "               " & Str(DW1) & "以内混合进阶题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
                DaAn = "               " & Str(DW1) & "以内混合进阶题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
                Do Until f = DW2 + 1
                    Randomize()
                    ' One product with a term added or subtracted. a and b are 0 to 9, and n, the
                    ' third term, runs from 0 up to just under DW1 * 0.3: 0 to 2 at range 10, 0 to
                    ' 5 at range 20, 0 to 29 at range 100.
                    g = Int(Rnd() * 2)
                    a = Int(Rnd() * 10)
                    b = Int(Rnd() * 10)
                    n = Int(Rnd() * (DW1 * 0.3))
                    Select Case g
                        Case 0
                            '乘法加法
                            Do Until wenti.Contains(Str(a) + " ×" + Str(b) + " ＋" + Str(n) + " = ") = False And a * b + n <= DW1
                                Randomize()
                                a = Int(Rnd() * 10)
                                b = Int(Rnd() * 10)
                                n = Int(Rnd() * (DW1 * 0.3))
                            Loop
                            ' Because a and b never exceed 9, j and k are always 1. q takes the
                            ' role n has in other modes, padding the answer to match the Space(7)
                            ' blank.
                            If a < 10 Then
                                j = 1
                            Else
                                j = 0
                            End If
                            If b < 10 Then
                                k = 1
                            Else
                                k = 0
                            End If
                            If n < 10 Then
                                m = 1
                            Else
                                m = 0
                            End If
                            If a * b + n > 9 Then
                                q = 4
                            Else
                                q = 5
                            End If
                            If DW1 > 10 Then
                                wenti.Add(Str(a) + " ×" + Str(b) + " ＋" + Str(n) + " = ")
                                titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " ＋" + Space(m) + Str(n) + " = " + Space(7)
                                DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " ＋" + Space(m) + Str(n) + " = " + Str(a * b + n) + Space(q)
                            Else
                                titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " ＋" + Space(m) + Str(n) + " = " + Space(7)
                                DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " ＋" + Space(m) + Str(n) + " = " + Str(a * b + n) + Space(q)
                            End If
                            If f Mod 3 = 0 Then
                                titext = titext + vbCrLf + vbCrLf
                                DaAn = DaAn + vbCrLf + vbCrLf
                            End If
                            f = f + 1
                        Case 1
                            '乘法减法
                            Do Until wenti.Contains(Str(a) + " ×" + Str(b) + " －" + Str(n) + " = ") = False And a * b - n >= 0 And a * b - n <= DW1
                                Randomize()
                                a = Int(Rnd() * 10)
                                b = Int(Rnd() * 10)
                                n = Int(Rnd() * (DW1 * 0.3))
                            Loop
                            If a < 10 Then
                                j = 1
                            Else
                                j = 0
                            End If
                            If b < 10 Then
                                k = 1
                            Else
                                k = 0
                            End If
                            If n < 10 Then
                                m = 1
                            Else
                                m = 0
                            End If
                            If a * b - n > 9 Then
                                q = 4
                            Else
                                q = 5
                            End If
                            If DW1 > 10 Then
                                wenti.Add(Str(a) + " ×" + Str(b) + " －" + Str(n) + " = ")
                                titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " －" + Space(m) + Str(n) + " = " + Space(7)
                                DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " －" + Space(m) + Str(n) + " = " + Str(a * b - n) + Space(q)
                            Else
                                titext = titext + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " －" + Space(m) + Str(n) + " = " + Space(7)
                                DaAn = DaAn + Space(j) + Str(a) + " ×" + Space(k) + Str(b) + " －" + Space(m) + Str(n) + " = " + Str(a * b - n) + Space(q)
                            End If

                            If f Mod 3 = 0 Then
                                titext = titext + vbCrLf + vbCrLf
                                DaAn = DaAn + vbCrLf + vbCrLf
                            End If
                            f = f + 1
                    End Select
                Loop
            ElseIf RadioButton11.Checked = True Then
                '++++++++++++++++++加法减法进阶题

                titext = "               " & Str(DW1) & "以内加减进阶题" & Str(DW2) & "道      " & "用时：       错误：" & vbCrLf & vbCrLf
                DaAn = "               " & Str(DW1) & "以内加减进阶题" & Str(DW2) & "道             " & "答案纸" & vbCrLf & vbCrLf
                Do Until f = DW2 + 1
                    Randomize()
                    ' Missing-number mode: g picks plus or minus, and h picks whether the blank is
                    ' the first or the second term. The problem sheet shows empty brackets, and
                    ' the answer sheet writes the hidden number inside them.
                    g = Int(Rnd() * 2)
                    a = Int(Rnd() * DW1)
                    b = Int(Rnd() * DW1)
                    h = Int(Rnd() * 2)

                    Select Case g
                        Case 0

                            Select Case h
                                Case 0
                                    '加法加法
                                    Do Until wenti.Contains("（    ） ＋" + Str(b) + " = " + Str(a + b)) = False And a + b <= DW1
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    ' m pads after the result, which ends the line: six spaces
                                    ' after one digit, five after two. The answer sheet uses the
                                    ' same m.
                                    If a + b > 9 Then
                                        m = 5
                                    Else
                                        m = 6
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add("（    ） ＋" + Str(b) + " = " + Str(a + b))
                                        titext = titext + Space(j) + "（    ） ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(m)
                                        ' The answer sheet fills the brackets with a, the number
                                        ' that was hidden.
                                        DaAn = DaAn + Space(j) + "（ " + Str(a) + " ） ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(m)
                                    Else
                                        titext = titext + Space(j) + "（    ） ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(m)
                                        DaAn = DaAn + Space(j) + "（ " + Str(a) + " ） ＋" + Space(k) + Str(b) + " = " + Str(a + b) + Space(m)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1

                                Case 1

                                    '加法减法
                                    Do Until wenti.Contains(Str(a) + " ＋ （    ）= " + Str(a + b)) = False And a + b <= DW1
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If a + b > 9 Then
                                        m = 5
                                    Else
                                        m = 6
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add(Str(a) + " ＋ （    ）= " + Str(a + b))
                                        titext = titext + Space(j) + Str(a) + " ＋ （    ）= " + Str(a + b) + Space(m)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋ （ " + Str(b) + " ）= " + Str(a + b) + Space(m)
                                    Else
                                        titext = titext + Space(j) + Str(a) + " ＋ （    ）= " + Str(a + b) + Space(m)
                                        DaAn = DaAn + Space(j) + Str(a) + " ＋ （ " + Str(b) + " ）= " + Str(a + b) + Space(m)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                            End Select
                        Case 1
                            Select Case h
                                Case 0
                                    '减法减法
                                    Do Until wenti.Contains("（    ） －" + Str(b) + " = " + Str(a - b)) = False And a - b >= 0
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If a - b > 9 Then
                                        m = 5
                                    Else
                                        m = 6
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add("（    ） －" + Str(b) + " = " + Str(a - b))
                                        titext = titext + Space(j) + "（    ） －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(m)
                                        DaAn = DaAn + Space(j) + "（ " + Str(a) + " ） －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(m)
                                    Else
                                        titext = titext + Space(j) + "（    ） －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(m)
                                        DaAn = DaAn + Space(j) + "（ " + Str(a) + " ） －" + Space(k) + Str(b) + " = " + Str(a - b) + Space(m)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1

                                Case 1

                                    '减法加法
                                    Do Until wenti.Contains(Str(a) + " － （    ）= " + Str(a - b)) = False And a - b >= 0
                                        Randomize()
                                        a = Int(Rnd() * DW1)
                                        b = Int(Rnd() * DW1)
                                    Loop
                                    If a < 10 Then
                                        j = 1
                                    Else
                                        j = 0
                                    End If
                                    If b < 10 Then
                                        k = 1
                                    Else
                                        k = 0
                                    End If
                                    If a - b > 9 Then
                                        m = 5
                                    Else
                                        m = 6
                                    End If
                                    If DW1 > 10 Then
                                        wenti.Add(Str(a) + " － （    ）= " + Str(a - b))
                                        titext = titext + Space(j) + Str(a) + " － （    ）= " + Str(a - b) + Space(m)
                                        DaAn = DaAn + Space(j) + Str(a) + " － （ " + Str(b) + " ）= " + Str(a - b) + Space(m)
                                    Else
                                        titext = titext + Space(j) + Str(a) + " － （    ）= " + Str(a - b) + Space(m)
                                        DaAn = DaAn + Space(j) + Str(a) + " － （ " + Str(b) + " ）= " + Str(a - b) + Space(m)
                                    End If
                                    If f Mod 3 = 0 Then
                                        titext = titext + vbCrLf + vbCrLf
                                        DaAn = DaAn + vbCrLf + vbCrLf
                                    End If
                                    f = f + 1
                            End Select
                    End Select

                Loop
            End If
        End If
        ' These buttons are enabled only on this path, so printing and swapping between sheets
        ' become available once a sheet has been built.
        Button2.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        End If
        ' Runs whether or not the choices passed the check, so a rejected click puts the previous
        ' problem sheet back in the box.
        RichTextBox1.Text = titext
    End Sub

    ''' <summary>
    ''' Draws the whole text-box content as one string from point (30, 30). HasMorePages is never
    ''' set, so each print job is one page, and lines below the bottom edge are not printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Using disposes the font once the page has been drawn; the 13-point size together with
        ' the padding above sets how wide a row prints.
        Using PrintFont As New Font("宋体", 13)
            e.Graphics.DrawString(RichTextBox1.Text, PrintFont, Brushes.Black, 30, 30)
        End Using
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Print raises PrintPage, which prints the current RichTextBox1 text, so after Button4 it
        ' prints the answer sheet instead of the problems.
        PrintDocument1.Print()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Only swaps what is displayed. DaAn is not rebuilt, so the answers match the problems
        ' generated last.
        RichTextBox1.Text = DaAn
    End Sub

    ''' <summary>
    ''' Clears the type choices and re-enables the groups that the Enter handlers lock. The range
    ''' and count buttons, titext and DaAn are left as they are.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GroupBox4.Enabled = True
        GroupBox2.Enabled = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        RadioButton7.Checked = False
        RadioButton8.Checked = False
        RadioButton9.Checked = False
        RadioButton10.Checked = False
        RadioButton11.Checked = False
        GroupBox1.Enabled = True
        CheckBox1.Enabled = True
        CheckBox2.Enabled = True
        CheckBox3.Enabled = True
        CheckBox4.Enabled = True
        RadioButton7.Enabled = True
        RadioButton8.Enabled = True
        RadioButton9.Enabled = True
        RadioButton10.Enabled = True
        RadioButton11.Enabled = True

        RichTextBox1.Text = ""
        ' Disabled again so nothing can be printed or swapped until Button1 builds a new sheet.
        Button2.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
    End Sub

    ''' <summary>
    ''' Entering GroupBox2 locks GroupBox4, and the GroupBox4 handler does the reverse. Once one
    ''' group is used, the other stays disabled until Button3 re-enables both.
    ''' </summary>
    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter
        GroupBox4.Enabled = False
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        RichTextBox1.Text = titext
    End Sub

    ''' <summary>
    ''' Handles RadioButton8 and RadioButton9, and runs when either is checked or unchecked. These
    ''' two modes use fixed operand ranges and do not read DW1.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged, RadioButton9.CheckedChanged
        GroupBox1.Enabled = False
    End Sub

    ''' <summary>
    ''' Handles RadioButton7, RadioButton10 and RadioButton11, the modes that read DW1.
    ''' CheckedChanged also fires on unchecking, so the handler that runs last decides whether
    ''' GroupBox1 ends up enabled.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged, RadioButton10.CheckedChanged, RadioButton11.CheckedChanged
        GroupBox1.Enabled = True
    End Sub


    ''' <summary>
    ''' Mirror of the GroupBox2 handler; together they let only one of the two groups be used per
    ''' reset.
    ''' </summary>
    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter
        GroupBox2.Enabled = False
    End Sub
End Class
