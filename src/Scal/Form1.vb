' A calculator window: picture-box buttons insert characters into TextBox1, which holds the
' expression, or into TextBox2, whose text replaces each <D>, and PictureBox9 evaluates.
' Evaluation rewrites the text in a fixed order: <D> substitution, expansion of the user functions
' held in XmlData, × and ÷ mapped to * and /, then pro and gral calls replaced by the numbers they
' compute. runok.DataOut then evaluates the rest and Label2 shows the result. runok and rund raise
' FunctionAdd with a function name and its arguments, and the two handlers here answer by setting
' ReturnData. Inherit carries the previous result into 继承结果(), Nfok makes the next activation
' rebuild the function list, and Jxml holds the trial state that Form1_Load advances and that
' runok_FunctionAdd and getNewFtxt check.
Imports System.Xml
Imports System.Text.RegularExpressions
Public Class Form1
    ''' <summary>
    ''' The text Label2 showed before the current evaluation began; PictureBox9_Click saves it
    ''' before clearing Label2, and 继承结果 returns it.
    ''' </summary>
    Dim Inherit As String
    ''' <summary>
    ''' The user-defined functions loaded from funcs.xml. ChildNodes(1) is taken as the root. Each
    ''' element under it is named after a function, and its child nodes 0, 1 and 2 are read as the
    ''' description, the body template and the parameter count.
    ''' </summary>
    Dim XmlData As XmlDocument
    ''' <summary>
    ''' The trial state read from and written to mftion.dll. Its root, ChildNodes(1), holds three
    ''' children in order: a start counter, a code compared against a value derived from the third,
    ''' and the third value itself.
    ''' </summary>
    Dim Jxml As XmlDocument
    ''' <summary>
    ''' Set to 1 by MenuItem2_Click so the next Form1_Activated reloads funcs.xml. Every activation
    ''' resets it to 0.
    ''' </summary>
    Dim Nfok As Integer
    ''' <summary>
    ''' Evaluates the user's whole expression. Its FunctionAdd event is answered by
    ''' runok_FunctionAdd, which also runs the trial check.
    ''' </summary>
    Friend WithEvents runok As ExpForM.Fun
    ''' <summary>
    ''' Evaluates the subexpressions inside pro and gral. Its FunctionAdd handler has no trial check
    ''' and no 继承结果.
    ''' </summary>
    Friend WithEvents rund As ExpForM.Fun

    ''' <summary>
    ''' Both evaluators and both documents are created before InitializeComponent, so they already
    ''' exist when the first handler runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        runok = New ExpForM.Fun
        rund = New ExpForM.Fun
        XmlData = New XmlDocument
        Jxml = New XmlDocument
        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Entry point: runs the message loop on a new Form1 until Application.Exit is called.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub
    ''' <summary>
    ''' runok raises this for each function it meets. Every call first re-reads mftion.dll and
    ''' checks the trial state, then dispatches on FuncName and writes the result to
    ''' runok.ReturnData. Under On Error Resume Next, a failed conversion such as CDbl on
    ''' non-numeric text skips that statement, so no ReturnData is set by this call.
    ''' </summary>
    Private Sub runok_FunctionAdd(ByVal FuncName As String, ByRef FuncData As Object()) Handles runok.FunctionAdd
        On Error Resume Next
        Dim sForm As Form4
        Dim sForm1 As Form4
        Err.Clear()
        ' If the file cannot be loaded, Err.Number stays nonzero and the Else branch shows the
        ' expiry message, opens Form4 and exits.
        Jxml.Load("mftion.dll")

        If Err.Number = 0 Then
            ' The counter is consulted only when the stored code differs from the value derived
            ' from the third child. A counter below 80 lets the call continue. At 80 or more the
            ' user sees the message and Form4, and the application exits.
            If Jxml.ChildNodes.Item(1).ChildNodes.Item(1).InnerText <> (Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText.GetHashCode() + 28347).ToString() Then
                If Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) < 80 Then
                Else
                    MsgBox("你的试用期已满，不能再使用" & FuncName & "函数，请注册。", 0)
                    sForm = New Form4
                    sForm.ShowDialog()
                    MsgBox("请重新启动软件。", 0)
                    Application.Exit()
                End If
            End If
        Else
            MsgBox("你的试用期已满，不能再使用" & FuncName & "函数，请注册。", 0)
            sForm1 = New Form4
            sForm1.ShowDialog()
            MsgBox("请重新启动软件。", 0)
            Application.Exit()
        End If

        ' A name not listed here sets no ReturnData. equ takes the first three arguments through
        ' CDbl; the others receive the whole argument array.
        Select Case FuncName
            Case "继承结果"
                runok.ReturnData = 继承结果()
            Case "equ"
                runok.ReturnData = equ(CDbl(FuncData(0)), CDbl(FuncData(1)), CDbl(FuncData(2)))
            Case "sum"
                runok.ReturnData = sum(FuncData)
            Case "ave"
                runok.ReturnData = ave(FuncData)
            Case "nu"
                runok.ReturnData = nu(FuncData)
            Case "sumif"
                runok.ReturnData = sumif(FuncData)
            Case "nuif"
                runok.ReturnData = nuif(FuncData)
        End Select
    End Sub

    ''' <summary>
    ''' Returns the previous result as text. Because PictureBox9_Click saves Inherit before clearing
    ''' Label2, 继承结果() inside an expression sees the result of the evaluation before it.
    ''' </summary>
    Private Function 继承结果() As String
        Return Inherit
    End Function

    ''' <summary>
    ''' Sums a series. x is evaluated once and put in place of 'nx' in the term template f and the
    ''' test template r. k then counts up from 0 until r with 'n' set to k meets the comparison bj
    ''' against bjd, and f is summed for n = 0..k. Example: f = 'n', r = 'n', bj = "&gt;", bjd = 3:
    ''' r gives 0,1,2,3,4 and stops at k = 4, so the result is 0+1+2+3+4 = 10.
    ''' </summary>
    Private Function pro(ByVal x As String, ByVal f As String, ByVal r As String, ByVal bj As String, ByVal bjd As String) As String
        Dim y As Double
        Dim t As String
        Dim xx As Double
        Dim pf As String
        Dim pr As String
        Dim pn As String
        Dim k As Integer
        Dim i As Integer
        ' rund gets the same FromName value that PictureBox9_Click gives runok before it
        ' evaluates.
        rund.FromName = "科学计算器"

        ' x becomes the evaluated text. The pattern 'n' needs a quote right after the n, so it
        ' cannot match inside 'nx'.
        x = rund.DataOut(x)
        pf = Regex.Replace(f, "'nx'", x)
        pr = Regex.Replace(r, "'nx'", x)
        k = 0
        ' bj may also arrive wrapped in parentheses, as getNewFtxt wraps every argument it
        ' substitutes into a template. Each loop runs while the negation of the wanted comparison
        ' holds, so it stops at the first k that satisfies it.
        Select Case bj
            Case ">", "(>)"
                pn = Regex.Replace(pr, "'n'", k.ToString)
                ' When DataOut returns the text "正无穷大", xx is set to Double.MaxValue so that
                ' Double.Parse is never handed that text.
                If CStr(rund.DataOut(pn)) = "正无穷大" Then
                    xx = Double.MaxValue
                Else
                    xx = Double.Parse(rund.DataOut(pn))
                End If
                ' bjd is evaluated again on each pass, so it may be any expression the evaluator
                ' accepts.
                Do While xx <= Double.Parse(rund.DataOut(bjd))
                    k = k + 1
                    pn = Regex.Replace(pr, "'n'", k.ToString)
                    If CStr(rund.DataOut(pn)) = "正无穷大" Then
                        xx = Double.MaxValue
                    Else
                        xx = Double.Parse(rund.DataOut(pn))
                    End If
                    ' If k reaches Integer.MaxValue without meeting the condition, the function
                    ' returns Nothing instead of a sum.
                    If k >= Integer.MaxValue Then
                        Exit Function
                    End If
                Loop
            ' Same search as above, stopping at the first term that is at least bjd.
            Case ">=", "(>=)"
                pn = Regex.Replace(pr, "'n'", k.ToString)
                If CStr(rund.DataOut(pn)) = "正无穷大" Then
                    xx = Double.MaxValue
                Else
                    xx = Double.Parse(rund.DataOut(pn))
                End If
                Do While xx < Double.Parse(rund.DataOut(bjd))
                    k = k + 1
                    pn = Regex.Replace(pr, "'n'", k.ToString)
                    If CStr(rund.DataOut(pn)) = "正无穷大" Then
                        xx = Double.MaxValue
                    Else
                        xx = Double.Parse(rund.DataOut(pn))
                    End If
                    If k >= Integer.MaxValue Then
                        Exit Function
                    End If
                Loop
            ' Same search, stopping at the first term below bjd. A term of "正无穷大" becomes
            ' Double.MaxValue and so never satisfies this test.
            Case "<", "(<)"
                pn = Regex.Replace(pr, "'n'", k.ToString)
                If CStr(rund.DataOut(pn)) = "正无穷大" Then
                    xx = Double.MaxValue
                Else
                    xx = Double.Parse(rund.DataOut(pn))
                End If
                Do While xx >= Double.Parse(rund.DataOut(bjd))
                    k = k + 1
                    pn = Regex.Replace(pr, "'n'", k.ToString)
                    If CStr(rund.DataOut(pn)) = "正无穷大" Then
                        xx = Double.MaxValue
                    Else
                        xx = Double.Parse(rund.DataOut(pn))
                    End If
                    If k >= Integer.MaxValue Then
                        Exit Function
                    End If
                Loop
            ' Same search, stopping at the first term at most bjd. Only the bare "<=" form is
            ' matched here.
            Case "<="
                pn = Regex.Replace(pr, "'n'", k.ToString)
                If CStr(rund.DataOut(pn)) = "正无穷大" Then
                    xx = Double.MaxValue
                Else
                    xx = Double.Parse(rund.DataOut(pn))
                End If
                Do While xx > Double.Parse(rund.DataOut(bjd))
                    k = k + 1
                    pn = Regex.Replace(pr, "'n'", k.ToString)
                    If CStr(rund.DataOut(pn)) = "正无穷大" Then
                        xx = Double.MaxValue
                    Else
                        xx = Double.Parse(rund.DataOut(pn))
                    End If
                    If k >= Integer.MaxValue Then
                        Exit Function
                    End If
                Loop
        End Select
        ' The range includes k, so the term at the index that first met the condition is part of
        ' the sum.
        For i = 0 To k
            t = Regex.Replace(pf, "'n'", i.ToString)
            y = y + Double.Parse(rund.DataOut(t))
        Next

        ' The sum is returned as text in the current culture's number format, and getpro puts that
        ' text back into the expression.
        pro = y.ToString
    End Function

    ''' <summary>
    ''' Integrates the template f over a..b by Simpson's rule with n subintervals. f is evaluated at
    ''' each point with 'nx' replaced by the abscissa. The end points get weight 1 and inner points
    ''' alternate 4 and 2, and the total is multiplied by h/3. Example: f = 'nx'^2, a = 0, b = 2, n
    ''' = 2: h = 1 and y = 0 + 4·1 + 4 = 8, giving 8/3 ≈ 2.667.
    ''' </summary>
    Private Function gral(ByVal f As String, ByVal a As String, ByVal b As String, ByVal n As String) As String
        On Error GoTo Fail
        Dim N1 As Integer
        Dim x As Double
        Dim t As String
        Dim h As Double
        Dim y As Double
        Dim i As Integer
        rund.FromName = "科学计算器"

        ' n, a and b are evaluated before use, so each may be an expression such as 2*3 instead of
        ' a literal.
        N1 = Integer.Parse(rund.DataOut(n))
        x = Double.Parse(rund.DataOut(a))
        h = (Double.Parse(rund.DataOut(b)) - x) / N1
        y = 0
        ' Point i is x + h·i, so i = 0 is a and i = N1 is b.
        For i = 0 To N1
            t = Regex.Replace(f, "'nx'", (x + h * i).ToString)
            If i = 0 Or i = N1 Then
                y = y + Double.Parse(rund.DataOut(t))
            Else
                If i Mod 2 = 1 Then
                    y = y + Double.Parse(rund.DataOut(t)) * 4
                Else
                    y = y + Double.Parse(rund.DataOut(t)) * 2
                End If
            End If
        Next

        ' Any error jumps to Fail. A limit or term that fails to parse therefore returns "".
        gral = CStr(y * h / 3)
        Exit Function
        ' A limit or term that does not come out as a number leaves the result empty rather than
        ' a wrong integral.
Fail:
        gral = ""

    End Function

    ''' <summary>
    ''' Real roots of a·x² + b·x + c = 0 by the quadratic formula. Example: a = 1, b = -3, c = 2
    ''' gives discriminant 1 and returns "2,1". A negative discriminant returns the text message
    ''' instead of numbers. a = 0 is not treated separately, so dividing by 2·a yields NaN or
    ''' infinity text.
    ''' </summary>
    Private Function equ(ByVal a As Double, ByVal b As Double, ByVal c As Double) As String
        If b ^ 2 - 4 * a * c > 0 Then
            Return CStr((-b + (b ^ 2 - 4 * a * c) ^ 0.5) / (2 * a)) & "," & CStr((-b - (b ^ 2 - 4 * a * c) ^ 0.5) / (2 * a))
        ElseIf b ^ 2 - 4 * a * c = 0 Then
            ' A zero discriminant gives one repeated root, returned alone without a comma. For
            ' example, a = 1, b = 2, c = 1 returns "-1".
            Return CStr((-b) / (2 * a))
        Else
            Return "此方程无实数根"
        End If
    End Function

    Private Function sum(ByVal FData As Object()) As String
        Dim sm As Double
        Dim i As Integer
        Dim j As Integer
        Err.Clear()
        ' j is the last index, so the loop covers every argument.
        j = UBound(FData)
        If Err.Number = 0 Then
            sm = 0
            For i = 0 To j
                ' The + is late-bound on Object, so numeric text such as "2" is added as a number.
                ' For example, {"1","2","3"} sums to 6.
                sm = sm + FData(i)
            Next
            sum = sm.ToString
        Else
            sum = ""
        End If
    End Function
    Private Function sumif(ByVal FData As Object()) As String
        Dim sm As Double
        Dim i As Integer
        Dim j As Integer
        Dim bjf As Object
        Err.Clear()
        j = UBound(FData)
        If Err.Number = 0 Then
            sm = 0
            ' The arguments are the values first, then the comparison operator at index j-1, then
            ' the threshold at index j. With fewer than three arguments the loop does not run and
            ' the result is "0". Example: sumif(1,5,3,">",2) adds 5 and 3 to give "8".
            For i = 0 To j - 2
                ' The operator is read inside the loop but does not change. An operator outside
                ' the six listed adds nothing, and the result stays "0".
                bjf = FData(j - 1)
                If bjf = ">" Then
                    If Double.Parse(FData(i)) > Double.Parse(FData(j)) Then sm = sm + FData(i)
                ElseIf bjf = ">=" Then
                    If Double.Parse(FData(i)) >= Double.Parse(FData(j)) Then sm = sm + FData(i)
                ElseIf bjf = "=" Then
                    If Double.Parse(FData(i)) = Double.Parse(FData(j)) Then sm = sm + FData(i)
                ElseIf bjf = "<" Then
                    If Double.Parse(FData(i)) < Double.Parse(FData(j)) Then sm = sm + FData(i)
                ElseIf bjf = "<=" Then
                    If Double.Parse(FData(i)) <= Double.Parse(FData(j)) Then sm = sm + FData(i)
                ElseIf bjf = "<>" Then
                    If Double.Parse(FData(i)) <> Double.Parse(FData(j)) Then sm = sm + FData(i)
                End If
            Next
            sumif = sm.ToString
        Else
            sumif = ""
        End If
    End Function
    Private Function ave(ByVal FData As Object()) As String
        Dim sm As Double
        Dim i As Integer
        Dim j As Integer
        Err.Clear()
        j = UBound(FData)
        If Err.Number = 0 Then
            sm = 0
            For i = 0 To j
                sm = sm + FData(i)
            Next
            ' The sum is divided by the argument count j + 1. For example, {2,4} gives 3.
            sm = sm / (j + 1)
            ave = sm.ToString
        Else
            ave = ""
        End If
    End Function
    Private Function nu(ByVal FData As Object()) As String
        Dim i As Integer
        Err.Clear()
        i = UBound(FData)
        ' The count is the number of arguments. When the first argument is empty text, as when
        ' nu() is called with nothing, the result is "" instead of "1".
        If Err.Number = 0 And FData(0) <> "" Then
            nu = (i + 1).ToString
        Else
            nu = ""
        End If
    End Function
    Private Function nuif(ByVal FData As Object()) As String
        Dim sm As Double
        Dim i As Integer
        Dim j As Integer
        Dim bjf As Object
        Err.Clear()
        j = UBound(FData)
        If Err.Number = 0 Then
            sm = 0
            ' Same layout as sumif, with values, then the operator, then the threshold, but each
            ' value that passes adds 1. For example, nuif(1,5,3,">",2) returns "2".
            For i = 0 To j - 2
                bjf = FData(j - 1)
                If bjf = ">" Then
                    If Double.Parse(FData(i)) > Double.Parse(FData(j)) Then sm = sm + 1
                ElseIf bjf = ">=" Then
                    If Double.Parse(FData(i)) >= Double.Parse(FData(j)) Then sm = sm + 1
                ElseIf bjf = "=" Then
                    If Double.Parse(FData(i)) = Double.Parse(FData(j)) Then sm = sm + 1
                ElseIf bjf = "<" Then
                    If Double.Parse(FData(i)) < Double.Parse(FData(j)) Then sm = sm + 1
                ElseIf bjf = "<=" Then
                    If Double.Parse(FData(i)) <= Double.Parse(FData(j)) Then sm = sm + 1
                ElseIf bjf = "<>" Then
                    If Double.Parse(FData(i)) <> Double.Parse(FData(j)) Then sm = sm + 1
                End If
            Next
            nuif = sm.ToString
        Else
            nuif = ""
        End If
    End Function

    Private Sub PictureBox1_Click1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A PictureBox does not take focus when clicked, so Focused still shows which text box the
        ' user was typing in. Digits go to TextBox2 only while it has focus.
        If TextBox2.Focused Then
            TextBox2.SelectedText = "7"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "7"
        End If
    End Sub

    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Dim txt As String
        runok.FromName = "科学计算器"
        ' Saved before Label2 is cleared, so a 继承结果() in this expression returns the previous
        ' result.
        Inherit = Label2.Text
        Label2.Text = ""
        ' The two branches evaluate the same way. Checked, the box is afterwards reset to 继承结果()
        ' so the next entry builds on this result.
        If CheckBox1.Checked Then
            txt = Regex.Replace(TextBox1.Text, "<D>", TextBox2.Text)

            ' User functions are expanded before × and ÷ are mapped and before the second <D>
            ' pass, so templates that contain those symbols or <D> are converted too.
            txt = getNewFtxt(txt)
            txt = Regex.Replace(txt, "×", "*")
            txt = Regex.Replace(txt, "÷", "/")
            txt = Regex.Replace(txt, "<D>", TextBox2.Text)
            ' pro is expanded before gral, so a pro call inside a gral argument is already a
            ' number when gral is computed.
            txt = getpro(txt)
            txt = getgral(txt)
            ' Whatever the rewriting left is evaluated by runok. If an expansion failed with a
            ' message, the text is empty at this point.
            Label2.Text = runok.DataOut(txt)

            ' The caret is put at the end so typing continues after 继承结果().
            TextBox1.Text = "继承结果()"
            TextBox1.Select(Len(TextBox1.Text), 0)
            TextBox1.Focus()
        Else
            txt = Regex.Replace(TextBox1.Text, "<D>", TextBox2.Text)

            txt = getNewFtxt(txt)
            txt = Regex.Replace(txt, "×", "*")
            txt = Regex.Replace(txt, "÷", "/")
            txt = Regex.Replace(txt, "<D>", TextBox2.Text)
            txt = getpro(txt)
            txt = getgral(txt)
            Label2.Text = runok.DataOut(txt)
        End If
    End Sub
    Private Function getNewFtxt(ByVal intxt As String) As String
        On Error Resume Next
        Dim i As Integer
        Dim bj As Integer
        Dim ft As String
        Dim bz As Match
        Dim txt As String
        Dim j As Integer
        Dim ma As Integer
        Dim ntx As String
        Dim xs As Integer
        Dim pt As String
        Dim aa As String()
        Dim sForm As Form4
        Dim sForm1 As Form4
        Dim tj As Integer
        Dim ch As String
        Dim y As Integer

        ' Functions are tried in document order. The first one found in the text is expanded, Exit
        ' For stops the loop, and the method calls itself on the new text until no function is
        ' found and bj stays 0.
        For i = 0 To XmlData.ChildNodes.Item(1).ChildNodes.Count - 1
            Err.Clear()
            ' Err is cleared for each function, so an error on one entry only affects the test for
            ' that entry.
            ft = XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & "("
            ' When "name(" occurs after the start of the text, it must be preceded by one of ( + /
            ' - ^ , * × ÷. This keeps a call to another name that merely ends in this one from
            ' matching. ma is the index just past that operator. Example: in "2*f(3)" the match is
            ' "*f(" at 1, so ma = 2.
            If intxt.IndexOf(ft) > 0 Then
                ft = XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & "\("
                bz = Regex.Match(intxt, "[\(\+\/\-\^\,\*×÷]{1}" & ft)
                ma = -1
                If bz.Success Then
                    ma = intxt.IndexOf(bz.Value) + 1
                End If
            Else
                ' At the very start of the text, or when the call is absent, IndexOf gives 0 or -1
                ' directly.
                ma = intxt.IndexOf(ft)
            End If
            ' On Error Resume Next is active, so an error while locating the call also leaves the
            ' function unexpanded.
            If ma <> -1 And Err.Number = 0 Then
                Err.Clear()
                ' Expanding a user function runs the same trial check as runok_FunctionAdd, with
                ' its own message.
                Jxml.Load("mftion.dll")
                If Err.Number = 0 Then
                    If Jxml.ChildNodes.Item(1).ChildNodes.Item(1).InnerText <> (Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText.GetHashCode() + 28347).ToString() Then
                        If Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) < 80 Then
                        Else
                            MsgBox("你的试用期已满，不能再使用自定义函数功能，如果你要继续使用此功能，请注册。", 0)
                            sForm = New Form4
                            sForm.ShowDialog()
                            MsgBox("请重新启动软件。", 0)
                            Application.Exit()
                        End If
                    End If
                Else
                    MsgBox("你的试用期已满，不能再使用自定义函数功能，如果你要继续使用此功能，请注册。", 0)
                    sForm1 = New Form4
                    sForm1.ShowDialog()
                    MsgBox("请重新启动软件。", 0)
                    Application.Exit()
                End If


                ' Marks that a call was expanded, so the result is scanned again at the end.
                bj = 1
                ft = XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & "("

                ' ntx is the text just after "name(". The scan below reads the arguments and the
                ' closing parenthesis from it.
                ntx = intxt.Substring(ma + ft.Length)

                ' ft becomes a regex for the exact call text. Each character scanned is appended,
                ' and ( ) + - . / , * ^ are escaped, so ft matches "name(arguments)" literally.
                ft = XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & "\("
                xs = -1
                j = 0
                ' aa starts with one empty argument. A call with no arguments therefore still
                ' counts as one argument.
                ReDim aa(0)
                ' xs starts at -1 because the opening parenthesis is already consumed. Each "("
                ' lowers it and each ")" raises it, so it reaches 0 at the parenthesis that closes
                ' this call, or the text ends first. A comma splits arguments only while xs is -1, so
                ' commas inside nested calls stay inside their argument.
                Do While xs < 0 And j < ntx.Length
                    If ntx.Substring(j, 1) = "(" Then
                        xs = xs - 1
                    End If
                    If ntx.Substring(j, 1) = ")" Then
                        xs = xs + 1
                    End If

                    Select Case ntx.Substring(j, 1)
                        Case "("
                            ft = ft & "\("
                        Case ")"
                            ft = ft & "\)"
                        Case "+"
                            ft = ft & "\+"
                        Case "-"
                            ft = ft & "\-"
                        Case "."
                            ft = ft & "\."
                        Case "/"
                            ft = ft & "\/"
                        Case ","
                            ft = ft & "\,"
                        Case "*"
                            ft = ft & "\*"
                        Case "^"
                            ft = ft & "\^"
                        Case Else
                            ft = ft & ntx.Substring(j, 1)
                    End Select

                    ' Splitting happens only at the call's own level. For example, f(1,g(2,3))
                    ' yields the two arguments "1" and "g(2,3)".
                    If xs = -1 And ntx.Substring(j, 1) = "," Then
                        ReDim Preserve aa(UBound(aa) + 1)
                    Else
                        aa(UBound(aa)) = aa(UBound(aa)) & ntx.Substring(j, 1)
                    End If
                    j = j + 1
                Loop

                ' The body template is the Value of the function's child node 1.
                pt = XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(1).Value

                ' The last argument still ends with the closing parenthesis, so it is cut off. A
                ' last argument of just ")" means the call had no arguments and becomes "". A call
                ' left open at the end of the text keeps its last argument whole, as the evaluator
                ' closes an open parenthesis at the end.
                If xs < 0 Then
                ElseIf aa(UBound(aa)).Length > 1 Then
                    aa(UBound(aa)) = aa(UBound(aa)).Substring(0, aa(UBound(aa)).Length - 1)
                Else
                    aa(UBound(aa)) = ""
                End If

                ' The declared parameter count must equal the number of arguments found. Templates
                ' use 'x' for a single parameter and 'x1', 'x2', … when there are several.
                tj = Integer.Parse(XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(2).Value)
                ' Each argument is wrapped in parentheses so it keeps its grouping inside the
                ' template. For example, with template 'x'*2 and argument 1+2 the text becomes
                ' (1+2)*2 = 6, not 1+2*2 = 5.
                If tj = UBound(aa) + 1 Then
                    If tj > 1 Then
                        For y = 1 To tj
                            pt = Regex.Replace(pt, "'x" & y.ToString & "'", "(" & aa(y - 1) & ")")
                        Next
                    Else
                        pt = Regex.Replace(pt, "'x'", "(" & aa(0) & ")")
                    End If

                    ' Only one match is replaced, and the search starts at ma. So in "af(1)+f(1)"
                    ' only the second call, the one located above, becomes "(body)".
                    ch = New Regex(ft).Replace(intxt, "(" & pt & ")", 1, ma)
                Else
                    ' On a count mismatch the whole text becomes "". The recursion below then
                    ' finds nothing, and the evaluation receives empty text.
                    ch = ""
                    MsgBox("函数的参数个数不匹配，请检查。", 0)
                End If
                Exit For
            End If
        Next
        ' bj is 1 only when a call was found in this pass. The recursive call expands the next
        ' call, including any introduced by the body just inserted.
        If bj = 1 Then
            txt = getNewFtxt(ch)
        Else
            txt = intxt
        End If
        getNewFtxt = txt
    End Function

    ''' <summary>
    ''' Finds the first pro( call using the same operator-prefix rule and argument scanner as
    ''' getNewFtxt. It computes the call with the pro method and puts the result in place of the
    ''' call text, repeating until no pro( remains. Example: "2+pro(0,'n','n',&gt;,3)" becomes
    ''' "2+(10)". No trial check runs here.
    ''' </summary>
    Private Function getpro(ByVal intxt As String) As String
        Dim ft As String
        Dim bj As Integer
        Dim bz As Match
        Dim ma As Integer
        Dim ntx As String
        Dim xs As Integer
        Dim i As Integer
        Dim aa As String()
        Dim pro As String
        ft = "pro("
        ' A pro( preceded by none of the listed operators, such as one inside a longer name, is
        ' not taken as a call.
        If intxt.IndexOf(ft) > 0 Then
            ft = "pro\("
            bz = Regex.Match(intxt, "[\(\+\/\-\^\,\*×÷]{1}" & ft)
            ma = -1
            If bz.Success Then
                ma = intxt.IndexOf(bz.Value) + 1
            End If
        Else
            ma = intxt.IndexOf(ft)
        End If

        If ma <> -1 Then
            bj = 1
            ft = "pro("
            ' The scan starts after "pro(". It escapes the same regex characters and splits on
            ' commas at depth -1, exactly as in getNewFtxt.
            ntx = intxt.Substring(ma + ft.Length)
            ft = "pro\("
            xs = -1
            i = 0
            ReDim aa(0)
            Do While xs < 0 And i < ntx.Length
                If ntx.Substring(i, 1) = "(" Then
                    xs = xs - 1
                End If
                If ntx.Substring(i, 1) = ")" Then
                    xs = xs + 1
                End If

                Select Case ntx.Substring(i, 1)
                    Case "("
                        ft = ft & "\("
                    Case ")"
                        ft = ft & "\)"
                    Case "+"
                        ft = ft & "\+"
                    Case "-"
                        ft = ft & "\-"
                    Case "."
                        ft = ft & "\."
                    Case "/"
                        ft = ft & "\/"
                    Case ","
                        ft = ft & "\,"
                    Case "*"
                        ft = ft & "\*"
                    Case "^"
                        ft = ft & "\^"
                    Case Else
                        ft = ft & ntx.Substring(i, 1)
                End Select

                If xs = -1 And ntx.Substring(i, 1) = "," Then
                    ReDim Preserve aa(UBound(aa) + 1)
                Else
                    aa(UBound(aa)) = aa(UBound(aa)) & ntx.Substring(i, 1)
                End If
                i = i + 1
            Loop

            If xs < 0 Then
            ElseIf aa(UBound(aa)).Length > 1 Then
                aa(UBound(aa)) = aa(UBound(aa)).Substring(0, aa(UBound(aa)).Length - 1)
            Else
                aa(UBound(aa)) = ""
            End If

            ' pro needs exactly five arguments: x, the term template, the test template, the
            ' comparison and its bound. Any other count empties the text and shows a message.
            If UBound(aa) + 1 = 5 Then
                ' Me.pro is required because the local String named pro hides the method.
                pro = Me.pro(aa(0), aa(1), aa(2), aa(3), aa(4))
                intxt = New Regex(ft).Replace(intxt, "(" & pro & ")", 1, ma)
            Else
                intxt = ""
                MsgBox("函数的参数个数不匹配，请检查。", 0)
            End If
        End If
        ' Recursion continues until a pass finds no pro( and bj stays at its default 0.
        If bj = 1 Then
            getpro = getpro(intxt)
        Else
            getpro = intxt
        End If
    End Function

    Private Function getgral(ByVal intxt As String) As String
        Dim ft As String
        Dim bj As Integer
        Dim bz As Match
        Dim ma As Integer
        Dim ntx As String
        Dim xs As Integer
        Dim i As Integer
        Dim aa As String()
        Dim gral As String
        ' Same procedure as getpro, for gral( calls with four arguments: the template, the lower
        ' limit, the upper limit and the subinterval count. Example: "gral('nx'^2,0,2,2)" becomes
        ' "(2.66666666666667)".
        ft = "gral("
        If intxt.IndexOf(ft) > 0 Then
            ft = "gral\("
            bz = Regex.Match(intxt, "[\(\+\/\-\^\,\*×÷]{1}" & ft)
            ma = -1
            If bz.Success Then
                ma = intxt.IndexOf(bz.Value) + 1
            End If
        Else
            ma = intxt.IndexOf(ft)
        End If

        If ma <> -1 Then
            bj = 1
            ft = "gral("
            ntx = intxt.Substring(ma + ft.Length)
            ft = "gral\("
            xs = -1
            i = 0
            ReDim aa(0)
            Do While xs < 0 And i < ntx.Length
                If ntx.Substring(i, 1) = "(" Then
                    xs = xs - 1
                End If
                If ntx.Substring(i, 1) = ")" Then
                    xs = xs + 1
                End If

                Select Case ntx.Substring(i, 1)
                    Case "("
                        ft = ft & "\("
                    Case ")"
                        ft = ft & "\)"
                    Case "+"
                        ft = ft & "\+"
                    Case "-"
                        ft = ft & "\-"
                    Case "."
                        ft = ft & "\."
                    Case "/"
                        ft = ft & "\/"
                    Case ","
                        ft = ft & "\,"
                    Case "*"
                        ft = ft & "\*"
                    Case "^"
                        ft = ft & "\^"
                    Case Else
                        ft = ft & ntx.Substring(i, 1)
                End Select

                If xs = -1 And ntx.Substring(i, 1) = "," Then
                    ReDim Preserve aa(UBound(aa) + 1)
                Else
                    aa(UBound(aa)) = aa(UBound(aa)) & ntx.Substring(i, 1)
                End If
                i = i + 1
            Loop

            If xs < 0 Then
            ElseIf aa(UBound(aa)).Length > 1 Then
                aa(UBound(aa)) = aa(UBound(aa)).Substring(0, aa(UBound(aa)).Length - 1)
            Else
                aa(UBound(aa)) = ""
            End If

            ' A count other than four empties the text and shows the mismatch message.
            If UBound(aa) + 1 = 4 Then
                ' Me.gral is required because the local String named gral hides the method.
                gral = Me.gral(aa(0), aa(1), aa(2), aa(3))
                intxt = New Regex(ft).Replace(intxt, "(" & gral & ")", 1, ma)
            Else
                intxt = ""
                MsgBox("函数的参数个数不匹配，请检查。", 0)
            End If
        End If
        ' The recursion ends when a pass finds no gral( in the text.
        If bj = 1 Then
            getgral = getgral(intxt)
        Else
            getgral = intxt
        End If
    End Function

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "8"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "8"
        End If
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "9"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "9"
        End If
    End Sub
    ''' <summary>
    ''' Loads the function definitions and advances the trial state, then lists each function in
    ''' ComboBox1. When funcs.xml loads, the counter in mftion.dll is raised by one if the code does
    ''' not match and the counter is below 80. When funcs.xml fails twice, an empty Root stands in
    ''' for it. In that case a missing mftion.dll is created fresh, and an existing one is advanced
    ''' the same way.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.MinimizeBox = False
        Dim rn1 As Double
        Dim i As Integer
        Dim canshu As String
        Dim c As Integer
        Dim h As Integer

        Err.Clear()
        ' Under On Error Resume Next a failed load only sets Err.Number, which the next line
        ' tests.
        XmlData.Load("funcs.xml")
        If Err.Number <> 0 Then
            XmlData.LoadXml("<?xml version='1.0' encoding='utf-8'?><Root></Root>")
            Err.Clear()
            XmlData.Load("funcs.xml")
            If Err.Number <> 0 Then
                ' The failed load above cleared the document, so the empty Root is built again.
                XmlData.LoadXml("<?xml version='1.0' encoding='utf-8'?><Root></Root>")
                Err.Clear()
                ' Err was cleared just before, so a nonzero number here comes only from loading
                ' mftion.dll.
                Jxml.Load("mftion.dll")

                If Err.Number <> 0 Then
                    ' The draw repeats until the text of rn1 has at least five characters. For
                    ' example, 12.5 has four and is redrawn, while 123.456 passes.
                    Randomize()
                    rn1 = Rnd() * 1000
                    While rn1.ToString.Length < 5
                        Randomize()
                        rn1 = Rnd() * 1000
                    End While
                    ' A new trial file starts with counter 0, an empty second element and the
                    ' random value in the third.
                    Jxml.LoadXml("<?xml version='1.0' encoding='utf-8'?><root><c>0</c><j></j><h>" & rn1.ToString() & "</h></root>")
                    Jxml.Save("mftion.dll")
                ElseIf Jxml.ChildNodes.Item(1).ChildNodes.Item(1).InnerText <> (Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText.GetHashCode() + 28347).ToString() Then
                    If Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) < 80 Then
                        ' The whole document is rebuilt with the counter plus one and the same
                        ' third value. The second element is written empty.
                        Jxml.LoadXml("<?xml version='1.0' encoding='utf-8'?><root><c>" & (Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) + 1).ToString() & "</c><j></j><h>" & Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText & "</h></root>")
                        Jxml.Save("mftion.dll")
                    End If
                End If
            End If
        Else
            ' When funcs.xml loads on the first try, only an existing mftion.dll is read and
            ' advanced.
            Err.Clear()
            Jxml.Load("mftion.dll")
            If Err.Number = 0 Then
                If Jxml.ChildNodes.Item(1).ChildNodes.Item(1).InnerText <> (Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText.GetHashCode() + 28347).ToString() Then
                    If Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) < 80 Then
                        Jxml.LoadXml("<?xml version='1.0' encoding='utf-8'?><root><c>" & (Integer.Parse(Jxml.ChildNodes.Item(1).ChildNodes.Item(0).InnerText) + 1).ToString() & "</c><j></j><h>" & Jxml.ChildNodes.Item(1).ChildNodes.Item(2).InnerText & "</h></root>")
                        Jxml.Save("mftion.dll")
                    End If
                End If
            End If
        End If




        ' Each entry reads "name(params) description". A count of 3 gives "(x1,x2,x3)", and a
        ' count of 1 or less gives "(x)". These match the placeholders getNewFtxt replaces.
        For i = 0 To XmlData.ChildNodes.Item(1).ChildNodes.Count - 1
            canshu = "(x)"
            c = Integer.Parse(XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(2).Value)
            If c > 1 Then
                canshu = "("
                For h = 1 To c
                    If h = c Then
                        canshu = canshu & "x" & h.ToString & ")"
                    Else
                        canshu = canshu & "x" & h.ToString & ","
                    End If
                Next
            End If
            ComboBox1.Items.Add(XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & canshu & " " & XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(0).Value)
        Next

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Operator buttons always write into TextBox1. Only digits, ".", "," and "-" follow the focus
    ''' rule and can go to TextBox2.
    ''' </summary>
    Private Sub PictureBox10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        TextBox1.SelectedText = "÷"
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        TextBox1.SelectedText = "×"
    End Sub

    Private Sub PictureBox19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "-"
        Else
            TextBox1.SelectedText = "-"
        End If
    End Sub

    Private Sub PictureBox20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        TextBox1.SelectedText = "+"
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        TextBox1.SelectedText = "^"
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        TextBox1.SelectedText = "("
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        TextBox1.SelectedText = ")"
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "4"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "4"
        End If
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "5"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "5"
        End If
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "6"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "6"
        End If
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "1"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "1"
        End If
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "2"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "2"
        End If
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "3"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "3"
        End If
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "0"
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "0"
        End If
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = "."
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = "."
        End If
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        If TextBox2.Focused Then
            TextBox2.SelectedText = ","
            TextBox2.ScrollToCaret()
        Else
            TextBox1.SelectedText = ","
        End If
    End Sub

    Private Sub PictureBox28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        TextBox1.SelectedText = ">"
    End Sub

    Private Sub PictureBox27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox27.Click
        TextBox1.SelectedText = "<"
    End Sub

    Private Sub PictureBox26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        TextBox1.SelectedText = "="
    End Sub

    Private Sub PictureBox25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        TextBox1.SelectedText = "<>"
    End Sub

    ''' <summary>
    ''' Inserts the chosen function's name with empty parentheses: the text before the first "(".
    ''' For example, "f(x1,x2) desc" inserts "f()". Text without "(" is inserted whole.
    ''' </summary>
    Private Sub PictureBox21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        Dim txt As String()
        txt = Split(ComboBox1.Text, "(")
        TextBox1.SelectedText = txt(0) + "()"
    End Sub

    Private Sub PictureBox22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        ' Clears only the expression. Label2 and TextBox2 are kept, unlike the button handled by
        ' PictureBox23_Click.
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Checking starts the expression with 继承结果() and the caret after it. Unchecking clears the
    ''' expression.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If CheckBox1.Checked Then
            TextBox1.Text = "继承结果()"
            TextBox1.Select(Len(TextBox1.Text), 0)
            TextBox1.Focus()
        Else
            TextBox1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears the expression, the shown result and the &lt;D&gt; data. Inherit keeps its value
    ''' until the next evaluation.
    ''' </summary>
    Private Sub PictureBox23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        TextBox1.Text = ""
        Label2.Text = ""
        TextBox2.Text = ""
    End Sub

    Private Sub PictureBox24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        ' Inserts the <D> placeholder, which PictureBox9_Click replaces with the text of TextBox2.
        TextBox1.SelectedText = "<D>"
    End Sub

    ''' <summary>
    ''' Opens Form2 as a modal dialog.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim sForm As Form2
        sForm = New Form2
        sForm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Each button shows its pressed image while the mouse is down and its normal image on release.
    ''' In ImageList1 each button has a pair, with the odd index pressed and the even index
    ''' released, for example 1 and 0 here and 3 and 2 for PictureBox2.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Image() = ImageList1.Images.Item(1)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image() = ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image() = ImageList1.Images.Item(3)
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image() = ImageList1.Images.Item(2)
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image() = ImageList1.Images.Item(5)
    End Sub

    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image() = ImageList1.Images.Item(4)
    End Sub

    Private Sub PictureBox11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseDown
        PictureBox11.Image() = ImageList1.Images.Item(7)
    End Sub

    Private Sub PictureBox11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseUp
        PictureBox11.Image() = ImageList1.Images.Item(6)
    End Sub

    Private Sub PictureBox10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown
        PictureBox10.Image() = ImageList1.Images.Item(9)
    End Sub

    Private Sub PictureBox10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseUp
        PictureBox10.Image() = ImageList1.Images.Item(8)
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Image() = ImageList1.Images.Item(11)
    End Sub

    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.Image() = ImageList1.Images.Item(10)
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Image() = ImageList1.Images.Item(13)
    End Sub

    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Image() = ImageList1.Images.Item(12)
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        PictureBox6.Image() = ImageList1.Images.Item(15)
    End Sub

    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        PictureBox6.Image() = ImageList1.Images.Item(14)
    End Sub

    Private Sub PictureBox12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseDown
        PictureBox12.Image() = ImageList1.Images.Item(17)
    End Sub

    Private Sub PictureBox12_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseUp
        PictureBox12.Image() = ImageList1.Images.Item(16)
    End Sub

    Private Sub PictureBox18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseDown
        PictureBox18.Image() = ImageList1.Images.Item(19)
    End Sub

    Private Sub PictureBox18_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseUp
        PictureBox18.Image() = ImageList1.Images.Item(18)
    End Sub

    Private Sub PictureBox13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown
        PictureBox13.Image() = ImageList1.Images.Item(21)
    End Sub

    Private Sub PictureBox13_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseUp
        PictureBox13.Image() = ImageList1.Images.Item(20)
    End Sub

    Private Sub PictureBox14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseDown
        PictureBox14.Image() = ImageList1.Images.Item(23)
    End Sub

    Private Sub PictureBox14_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseUp
        PictureBox14.Image() = ImageList1.Images.Item(22)
    End Sub

    Private Sub PictureBox15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseDown
        PictureBox15.Image() = ImageList1.Images.Item(25)
    End Sub

    Private Sub PictureBox15_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseUp
        PictureBox15.Image() = ImageList1.Images.Item(24)
    End Sub

    Private Sub PictureBox16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseDown
        PictureBox16.Image() = ImageList1.Images.Item(27)
    End Sub

    Private Sub PictureBox16_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseUp
        PictureBox16.Image() = ImageList1.Images.Item(26)
    End Sub

    Private Sub PictureBox19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseDown
        PictureBox19.Image() = ImageList1.Images.Item(29)
    End Sub

    Private Sub PictureBox19_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseUp
        PictureBox19.Image() = ImageList1.Images.Item(28)
    End Sub

    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.Image() = ImageList1.Images.Item(31)
    End Sub

    Private Sub PictureBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.Image() = ImageList1.Images.Item(30)
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.Image() = ImageList1.Images.Item(33)
    End Sub

    Private Sub PictureBox8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseUp
        PictureBox8.Image() = ImageList1.Images.Item(32)
    End Sub

    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox9.Image() = ImageList1.Images.Item(35)
    End Sub

    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        PictureBox9.Image() = ImageList1.Images.Item(34)
    End Sub

    Private Sub PictureBox17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseDown
        PictureBox17.Image() = ImageList1.Images.Item(37)
    End Sub

    Private Sub PictureBox17_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseUp
        PictureBox17.Image() = ImageList1.Images.Item(36)
    End Sub

    Private Sub PictureBox20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseDown
        PictureBox20.Image() = ImageList1.Images.Item(39)
    End Sub

    Private Sub PictureBox20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseUp
        PictureBox20.Image() = ImageList1.Images.Item(38)
    End Sub

    ''' <summary>
    ''' PictureBox21 to PictureBox24 take their image pairs from ImageList2, with the same pattern
    ''' of odd index pressed and even released.
    ''' </summary>
    Private Sub PictureBox24_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseDown
        PictureBox24.Image() = ImageList2.Images.Item(1)
    End Sub

    Private Sub PictureBox24_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseUp
        PictureBox24.Image() = ImageList2.Images.Item(0)
    End Sub

    Private Sub PictureBox21_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseDown
        PictureBox21.Image() = ImageList2.Images.Item(3)
    End Sub

    Private Sub PictureBox21_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseUp
        PictureBox21.Image() = ImageList2.Images.Item(2)
    End Sub

    Private Sub PictureBox22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseDown
        PictureBox22.Image() = ImageList2.Images.Item(5)
    End Sub

    Private Sub PictureBox22_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseUp
        PictureBox22.Image() = ImageList2.Images.Item(4)
    End Sub

    Private Sub PictureBox23_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseDown
        PictureBox23.Image() = ImageList2.Images.Item(7)
    End Sub

    Private Sub PictureBox23_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseUp
        PictureBox23.Image() = ImageList2.Images.Item(6)
    End Sub

    ''' <summary>
    ''' The comparison buttons continue the ImageList1 pairs from index 40 upward.
    ''' </summary>
    Private Sub PictureBox28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseDown
        PictureBox28.Image() = ImageList1.Images.Item(41)
    End Sub

    Private Sub PictureBox28_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseUp
        PictureBox28.Image() = ImageList1.Images.Item(40)
    End Sub

    Private Sub PictureBox27_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseDown
        PictureBox27.Image() = ImageList1.Images.Item(43)
    End Sub

    Private Sub PictureBox27_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseUp
        PictureBox27.Image() = ImageList1.Images.Item(42)
    End Sub

    Private Sub PictureBox26_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseDown
        PictureBox26.Image() = ImageList1.Images.Item(45)
    End Sub

    Private Sub PictureBox26_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseUp
        PictureBox26.Image() = ImageList1.Images.Item(44)
    End Sub

    Private Sub PictureBox25_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseDown
        PictureBox25.Image() = ImageList1.Images.Item(47)
    End Sub

    Private Sub PictureBox25_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseUp
        PictureBox25.Image() = ImageList1.Images.Item(46)
    End Sub

    Private Sub PictureBox29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseDown
        PictureBox29.Image() = ImageList1.Images.Item(49)
    End Sub

    Private Sub PictureBox29_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseUp
        PictureBox29.Image() = ImageList1.Images.Item(48)
    End Sub

    ''' <summary>
    ''' Ends the application from the menu.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The flag must be set before ShowDialog, because closing the dialog activates this form
    ''' again. Mono raises no Activated then, so the handler also runs once the dialog returns; it
    ''' reloads only while the flag is still set.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim sform As Formx
        sform = New Formx
        Nfok = 1
        sform.ShowDialog()
        Form1_Activated(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Rebuilds the function list only when Nfok is 1, that is, after MenuItem2_Click. funcs.xml is
    ''' reloaded, with an empty Root if loading fails, and the listed functions are replaced by the
    ''' current ones in the format Form1_Load uses. Nfok is reset on every call, so later
    ''' activations change nothing.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer
        Dim cs As String
        Dim tjs As String
        If Nfok = 1 Then
            Err.Clear()
            XmlData.Load("funcs.xml")
            If Err.Number <> 0 Then
                XmlData.LoadXml("<?xml version='1.0' encoding='utf-8'?><Root></Root>")
            End If

            ' The first 23 entries are kept. Counting down from the last index means each removal
            ' leaves the indexes still to be removed unchanged.
            For i = ComboBox1.Items.Count - 1 To 23 Step -1
                ComboBox1.Items.Remove(ComboBox1.Items.Item(i))
            Next

            For i = 0 To XmlData.ChildNodes.Item(1).ChildNodes.Count - 1
                cs = "(x)"
                ' tjs is a String, so its comparison with 1 and its use as the loop bound convert
                ' it back to a number.
                tjs = Integer.Parse(XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(2).Value)
                If tjs > 1 Then
                    cs = "("
                    For j = 1 To tjs
                        If j = tjs Then
                            cs = cs & "x" & j.ToString & ")"
                        Else
                            cs = cs & "x" & j.ToString & ","
                        End If
                    Next
                End If
                ComboBox1.Items.Add(XmlData.ChildNodes.Item(1).ChildNodes.Item(i).Name & cs & " " & XmlData.ChildNodes.Item(1).ChildNodes.Item(i).ChildNodes.Item(0).Value)
            Next

        End If
        Nfok = 0
    End Sub

    ''' <summary>
    ''' Shows the selected combo entry, with its parameters and description, in a message box.
    ''' </summary>
    Private Sub PictureBox29_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        If ComboBox1.Text <> "" Then
            MsgBox(ComboBox1.Text, 0)
        End If
    End Sub

    ''' <summary>
    ''' Opens Form4, the same dialog the trial check shows, from the menu.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim sForm As Form4
        sForm = New Form4
        sForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Answers rund for the expressions inside pro and gral, with the same dispatch as
    ''' runok_FunctionAdd. There is no trial check and no 继承结果, so that name returns nothing inside
    ''' those expressions.
    ''' </summary>
    Private Sub rund_FunctionAdd(ByVal FuncName As String, ByRef FuncData As Object()) Handles rund.FunctionAdd
        Select Case FuncName
            Case "equ"
                rund.ReturnData = equ(CDbl(FuncData(0)), CDbl(FuncData(1)), CDbl(FuncData(2)))
            Case "sum"
                rund.ReturnData = sum(FuncData)
            Case "ave"
                rund.ReturnData = ave(FuncData)
            Case "nu"
                rund.ReturnData = nu(FuncData)
            Case "sumif"
                rund.ReturnData = sumif(FuncData)
            Case "nuif"
                rund.ReturnData = nuif(FuncData)
        End Select
    End Sub

End Class
