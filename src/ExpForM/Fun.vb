''' <summary>
''' Evaluates a formula written as text. ReadTxt splits the text into tokens in DataTxt, and DataRun
''' evaluates them with two stacks: operators go in SfData and operands in DxData, and Isp and Icp
''' decide when to reduce. Each reduction goes through FuncRun, which handles arithmetic, unary
''' minus (the token "?_?"), string joining and named functions. FuncRun passes any unknown name to
''' the FunctionAdd event, whose handler supplies the result through ReturnData. DataOut is the
''' public entry and works only after FromName is set; the stacks and tokens are instance fields
''' rebuilt on each call, so calls on one instance must not overlap.
''' </summary>
Public Class Fun
    ''' <summary>
    ''' Operand-stack entry. Ndata holds a pushed value; when Ndata is empty and Narr has elements,
    ''' DxDataOut and DxDataRead return Narr (two or more elements) or its single element instead.
    ''' </summary>
    Private Structure MyData
        Dim Ndata As Object
        Dim Narr() As Object
    End Structure

    ''' <summary>
    ''' Index of the top of the DxData operand stack; -1 once the stack has been emptied.
    ''' </summary>
    Private Dxi As Long
    ''' <summary>
    ''' SfData is the operator stack, with Sfi as the index of its top; each push or pop resizes the
    ''' array so that UBound(SfData) equals Sfi while Sfi &gt;= 0.
    ''' </summary>
    Private SfData() As String, Sfi As Long
    ''' <summary>
    ''' DataTxt receives the tokens from ReadTxt. GetData carries an event handler's result back out
    ''' of GetOutFuncData.
    ''' </summary>
    Private DataTxt() As String, GetData As Object
    ''' <summary>
    ''' Name compared in DataOut to decide whether evaluation is allowed.
    ''' </summary>
    Private Fname As String
    ''' <summary>
    ''' Pushes a value onto the operand stack by growing DxData by one, and returns the new top
    ''' index.
    ''' </summary>
    Private Function DxDataIn(ByVal DxD As Object) As Long
        On Error Resume Next
        Dxi = Dxi + 1
        ReDim Preserve DxData(Dxi)
        DxData(Dxi).Ndata = DxD
        Return Dxi
    End Function
    ''' <summary>
    ''' Pops the top operand and shrinks the array; when the stack is already empty (Dxi &lt; 0) it
    ''' returns Nothing and leaves Dxi unchanged.
    ''' </summary>
    Private Function DxDataOut() As Object
        On Error Resume Next
        If Dxi >= 0 Then
            If DxData(Dxi).Ndata = "" Then
                Err.Clear()
                Dim i As Integer
                i = UBound(DxData(Dxi).Narr)
                If Err.Number = 0 Then
                    If UBound(DxData(Dxi).Narr) >= 1 Then
                        DxDataOut = DxData(Dxi).Narr
                    Else
                        DxDataOut = DxData(Dxi).Narr(0)
                    End If
                Else
                    DxDataOut = DxData(Dxi).Ndata
                End If
            Else
                DxDataOut = DxData(Dxi).Ndata
            End If
            ' At Dxi = -1 the array is not resized, so a stale entry stays in it until the next
            ' push overwrites index 0.
            Dxi = Dxi - 1
            If Dxi >= 0 Then ReDim Preserve DxData(Dxi)
        End If
    End Function
    ''' <summary>
    ''' Same selection as DxDataOut but leaves the stack unchanged; DataRun uses it to record the
    ''' newest value as its running result.
    ''' </summary>
    Private Function DxDataRead() As Object
        On Error Resume Next
        If Dxi >= 0 Then
            If DxData(Dxi).Ndata = "" Then
                Err.Clear()
                Dim i As Integer
                i = UBound(DxData(Dxi).Narr)
                If Err.Number = 0 Then
                    If UBound(DxData(Dxi).Narr) >= 1 Then
                        DxDataRead = DxData(Dxi).Narr
                    Else
                        DxDataRead = DxData(Dxi).Narr(0)
                    End If
                Else
                    DxDataRead = DxData(Dxi).Ndata
                End If
            Else
                DxDataRead = DxData(Dxi).Ndata
            End If
        End If
    End Function
    ''' <summary>
    ''' Pushes an operator token, keeping the array length at Sfi + 1.
    ''' </summary>
    Private Function SfDataIn(ByVal SfD As String) As Long
        Sfi = Sfi + 1
        ReDim Preserve SfData(Sfi)
        SfData(Sfi) = SfD
        Return Sfi
    End Function

    ''' <summary>
    ''' Pops the top operator; on an empty stack it returns Nothing and Sfi stays at -1, which is
    ''' what ends the final loop in DataRun.
    ''' </summary>
    Private Function SfDataOut() As String
        Dim SfOut As String
        If Sfi >= 0 Then
            SfOut = SfData(Sfi)
            Sfi = Sfi - 1
            If Sfi >= 0 Then ReDim Preserve SfData(Sfi)
        End If
        Return SfOut
    End Function

    ''' <summary>
    ''' Raised for any function name FuncRun does not know; FuncData holds the arguments in written
    ''' order, and the handler should set ReturnData to the result.
    ''' </summary>
    Public Event FunctionAdd(ByVal FuncName As String, ByRef FuncData As Object())
    Private Function GetOutFuncData(ByVal FuncName As String, ByRef FuncData As Object()) As Object
        On Error Resume Next
        ' Cleared first so that a name with no handler, or a handler that sets nothing, yields
        ' Nothing rather than a previous result.
        GetData = Nothing
        RaiseEvent FunctionAdd(FuncName, FuncData)
        Return GetData
    End Function

    ''' <summary>
    ''' In-stack priority of the operator on top of SfData. "(" and function tokens such as "sin("
    ''' get 0, so any incoming operator is pushed over them.
    ''' </summary>
    Private Function Isp(ByVal SfName As String) As Integer
        Select Case SfName
            Case "("
                Return 0
            Case "+", "-", "&"
                Return 1
            Case " "
                Return 1
            Case "*", "/"
                Return 2
            Case "^"
                Return 3
            Case "?_?"
                Return 3
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Incoming priority, compared by DataRun against Isp of the stack top: push when greater,
    ''' otherwise reduce first. Equal values for + - &amp; * / make them left-associative ("7-2-1"
    ''' gives 4). Incoming 4 against in-stack 3 makes ^ and unary minus right-associative ("2^3^2"
    ''' gives 512).
    ''' </summary>
    Private Function Icp(ByVal SfName As String) As Integer
        Select Case SfName
            Case "("
                Return 4
            Case "+", "-", "&"
                Return 1
            Case " "
                Return 1
            Case "*", "/"
                Return 2
            Case "^"
                Return 4
            Case "?_?"
                Return 4
            Case Else
                Return 4
        End Select

    End Function
    ''' <summary>
    ''' A token counts as an operand unless it contains "(" or is exactly one of the operator,
    ''' bracket or comma tokens; this includes the empty string.
    ''' </summary>
    Private Function DataYes(ByVal DataTxt As String) As Boolean
        If InStr(DataTxt, "(") > 0 _
        Or DataTxt = "+" _
        Or DataTxt = "-" _
        Or DataTxt = "*" _
        Or DataTxt = "/" _
        Or DataTxt = "^" _
        Or DataTxt = ")" _
        Or DataTxt = "," _
        Or DataTxt = "?_?" _
        Or DataTxt = "&" Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Tokenizer. Operand characters, including spaces, build up in DataT. "(" is glued to that
    ''' text, giving function tokens such as "sin(" or a bare "(". Any other symbol first flushes
    ''' DataT as an operand, then becomes its own token. For example, "sin(-1)+2" gives "sin(",
    ''' "?_?", "1", ")", "+", "2".
    ''' </summary>
    Private Sub ReadTxt(ByVal FuncTxt As String)
        On Error Resume Next
        Dim DataT As String, i As Long, Count As Integer
        Dim ONEs As String, Ts As String, Tw As String
        DataT = ""
        Count = 0
        ReDim DataTxt(0)
        DataTxt(0) = ""
        For i = 1 To Len(FuncTxt)
            ONEs = Mid(FuncTxt, i, 1)
            If DataYes(ONEs) = True Then
                DataT = DataT & ONEs
            ElseIf ONEs = "(" Then
                ReDim Preserve DataTxt(Count)
                DataTxt(Count) = Trim(DataT & ONEs)
                DataT = ""
                Count = Count + 1
            Else
                If DataT <> "" Then
                    If Trim(DataT) <> "" Then
                        DataT = Trim(DataT)
                        Ts = Mid(DataT, 1, 1)
                        Tw = Mid(DataT, Len(DataT), 1)
                        ' An operand wrapped in double quotes loses the quotes, so "ab" & "cd"
                        ' becomes the tokens ab, &, cd.
                        If Ts = """" And Tw = """" Then
                            DataT = Mid(DataT, 2)
                            DataT = Mid(DataT, 1, Len(DataT) - 1)
                        End If
                        ReDim Preserve DataTxt(Count)
                        DataTxt(Count) = Trim(DataT)
                        Count = Count + 1
                    End If
                End If
                ' And binds tighter than Or here. A "-" is unary ("?_?") when it is the first
                ' character, or when the last token holds "(" or ",". The operand flush above runs
                ' first, so "5-3" stays binary.
                If i = 1 And ONEs = "-" Or ONEs = "-" And InStr(DataTxt(UBound(DataTxt)), "(") > 0 Or ONEs = "-" And InStr(DataTxt(UBound(DataTxt)), ",") > 0 Then
                    ReDim Preserve DataTxt(Count)
                    DataTxt(Count) = "?_?"
                ElseIf ONEs <> " " Then
                    ' Two commas in a row get an empty token between them, so "f(1,,2)" passes ""
                    ' as its middle argument, which Cdblx reads as 0.
                    If DataTxt(Count - 1) = "," And Trim(ONEs) = "," Then
                        ReDim Preserve DataTxt(Count)
                        DataTxt(Count) = ""
                        Count = Count + 1
                    End If
                    ReDim Preserve DataTxt(Count)
                    DataTxt(Count) = Trim(ONEs)
                End If
                DataT = ""
                Count = Count + 1
            End If
        Next
        ' Flushes the operand still pending at the end of the text.
        If Trim(DataT) <> "" Then
            DataT = Trim(DataT)
            Ts = Mid(DataT, 1, 1)
            Tw = Mid(DataT, Len(DataT), 1)
            If Ts = """" And Tw = """" Then
                DataT = Mid(DataT, 2)
                DataT = Mid(DataT, 1, Len(DataT) - 1)
            End If
            ReDim Preserve DataTxt(Count)
            DataTxt(Count) = Trim(DataT)
        End If
    End Sub
    ''' <summary>
    ''' Operand stack; see MyData.
    ''' </summary>
    Private DxData() As MyData
    ''' <summary>
    ''' Evaluates the token list and returns the last value read off the operand stack. A token that
    ''' does not reduce leaves Pd unchanged, so the same token is retried against the new stack top.
    ''' </summary>
    Private Function DataRun(ByVal FuncTxt() As String) As Object
        On Error Resume Next
        Dim Datas As String
        Dim Pd As Long, tfs As String, fs As String
        Dim FunVS() As Object
        ' The operator stack starts with a "(" sentinel. Its in-stack priority of 0 lets the first
        ' operator be pushed, and it is popped last in the final loop.
        Sfi = 0
        ReDim SfData(Sfi)
        SfData(Sfi) = "("
        ' The operand stack starts with an empty bottom entry.
        Dxi = 0
        ReDim DxData(Dxi)
        DxData(Dxi).Ndata = ""
        Pd = 0
        Do While Pd <= UBound(FuncTxt)
            tfs = FuncTxt(Pd)
            fs = SfData(UBound(SfData))
            If DataYes(tfs) = True Then
                DxDataIn(tfs)
                DataRun = DxDataRead()
                Pd = Pd + 1
            ElseIf tfs <> ")" And tfs <> "," Then   '如果符号不是括号和逗号
                If Icp(tfs) > Isp(fs) Then
                    SfDataIn(tfs)
                    Pd = Pd + 1
                Else
                    Datas = SfDataOut()
                    ' Unary minus takes one operand; every other plain operator takes two.
                    If Datas = "?_?" Then
                        ReDim FunVS(0)
                        FunVS(0) = DxDataOut()
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                    Else
                        ReDim FunVS(1)
                        ' The top of the stack is the right operand, so FunVS is in reverse order.
                        ' FuncRun flips it back: for "7-2", FunVS is (2,7) and FuncArgs is (7,2),
                        ' giving 5.
                        FunVS(0) = DxDataOut()
                        FunVS(1) = DxDataOut()
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                    End If
                End If
            Else  '如果是括号
                ' On ")", operators down to the matching "(" token are reduced. Each "," popped
                ' adds one more operand to FunVS as an argument, and each operator replaces FunVS
                ' with its result. For "log(2,8)", FunVS ends as (8,2) and FuncRun returns 3.
                If tfs = ")" Then
                    fs = SfDataOut()
                    ReDim FunVS(0)
                    FunVS(0) = DxDataOut()
                    Do Until InStr(fs, "(") <> 0
                        If fs = "," Then
                            ReDim Preserve FunVS(UBound(FunVS) + 1)
                            FunVS(UBound(FunVS)) = DxDataOut()
                        Else
                            If fs <> "?_?" Then
                                ReDim Preserve FunVS(UBound(FunVS) + 1)
                                FunVS(UBound(FunVS)) = DxDataOut()
                                Datas = fs
                                DxDataIn(FuncRun(Datas, FunVS))
                                DataRun = DxDataRead()
                                ReDim FunVS(0)
                                FunVS(0) = DxDataOut()
                            Else
                                Datas = fs
                                DxDataIn(FuncRun(Datas, FunVS))
                                DataRun = DxDataRead()
                                ReDim FunVS(0)
                                FunVS(0) = DxDataOut()
                            End If
                        End If
                        fs = SfDataOut()
                    Loop
                    ' A popped token like "log(" names a function: the trailing "(" is cut off and
                    ' the collected arguments are applied. A plain "(" only returns the single
                    ' inner value to the stack.
                    If fs <> "(" Then
                        Datas = Mid(fs, 1, Len(fs) - 1)
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                    Else
                        DxDataIn(FunVS(0))
                    End If
                    Pd = Pd + 1
                End If
                ' On ",", the current argument is reduced down to the nearest "(" or ",". The
                ' result is pushed back, and both that stopper and this comma are pushed, so the
                ' commas stay as separators for ")".
                If tfs = "," Then
                    fs = SfDataOut()
                    ReDim FunVS(0)
                    FunVS(0) = DxDataOut()
                    Do While InStr(fs, "(") = 0 And InStr(fs, ",") = 0
                        If fs = "," Then
                            ReDim Preserve FunVS(UBound(FunVS) + 1)
                            FunVS(UBound(FunVS)) = DxDataOut()
                        Else
                            If fs <> "?_?" Then
                                ReDim Preserve FunVS(UBound(FunVS) + 1)
                                FunVS(UBound(FunVS)) = DxDataOut()
                                Datas = fs
                                DxDataIn(FuncRun(Datas, FunVS))
                                DataRun = DxDataRead()
                                ReDim FunVS(0)
                                FunVS(0) = DxDataOut()
                            Else
                                Datas = fs
                                DxDataIn(FuncRun(Datas, FunVS))
                                DataRun = DxDataRead()
                                ReDim FunVS(0)
                                FunVS(0) = DxDataOut()
                            End If
                        End If
                        fs = SfDataOut()
                    Loop
                    DxDataIn(FunVS(0))
                    SfDataIn(fs)
                    SfDataIn(tfs)
                    Pd = Pd + 1
                End If
            End If
        Loop
        ' After the last token, the remaining operators are reduced with the same rules as ")",
        ' popping until the stack is empty. For "2+3" the + yields 5, and then the sentinel "(" is
        ' popped.
        ReDim FunVS(0)
        FunVS(0) = DxDataOut()
        fs = SfDataOut()
        Do Until Sfi < 0
            If fs = "," Then
                ReDim Preserve FunVS(UBound(FunVS) + 1)
                FunVS(UBound(FunVS)) = DxDataOut()
            Else
                If InStr(fs, "(") = 0 Then
                    If fs <> "?_?" Then
                        ReDim Preserve FunVS(UBound(FunVS) + 1)
                        FunVS(UBound(FunVS)) = DxDataOut()
                        Datas = fs
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                        ReDim FunVS(0)
                        FunVS(0) = DxDataOut()
                    Else
                        Datas = fs
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                        ReDim FunVS(0)
                        FunVS(0) = DxDataOut()
                    End If
                Else
                    If fs <> "(" Then
                        Datas = Mid(fs, 1, Len(fs) - 1)
                        DxDataIn(FuncRun(Datas, FunVS))
                        DataRun = DxDataRead()
                    Else
                        DxDataIn(FunVS(0))
                    End If
                End If
            End If
            fs = SfDataOut()
        Loop
    End Function
    ''' <summary>
    ''' Set by a FunctionAdd handler to return its result to GetOutFuncData.
    ''' </summary>
    Public Property ReturnData() As Object
        Get
            Return GetData
        End Get
        Set(ByVal value As Object)
            GetData = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set to the expected name before DataOut will evaluate anything.
    ''' </summary>
    Public Property FromName() As Object
        Get
            Return Fname
        End Get
        Set(ByVal value As Object)
            Fname = value
        End Set
    End Property

    ''' <summary>
    ''' Tokenizes and evaluates FuncTxt. When FromName does not match, it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function DataOut(ByVal FuncTxt As String) As Object
        On Error Resume Next
        If Fname = "科学计算器" Then
            ReadTxt(FuncTxt)
            DataOut = DataRun(DataTxt)
            Err.Clear()
        Else
            MsgBox("ExpForM.dll没有注册，请联系register@mail.example进行注册。")
        End If
    End Function

    ''' <summary>
    ''' Applies one operator or named function. FuncData arrives top-of-stack first and is reversed
    ''' into FuncArgs, so arguments are in written order; log takes its base first, and pi(2) gives
    ''' 2π.
    ''' </summary>
    Private Function FuncRun(ByVal FuncName As String, ByVal FuncData() As Object) As Object
        On Error Resume Next
        Dim FuncArgs() As Object, i As Long, MaxI As Long
        MaxI = UBound(FuncData)
        ReDim FuncArgs(MaxI)
        For i = 0 To MaxI
            FuncArgs(MaxI - i) = FuncData(i)
        Next
        Select Case LCase(FuncName)
            Case "+"
                FuncRun = Cdblx(FuncArgs(0)) + Cdblx(FuncArgs(1))
            Case "-"
                FuncRun = Cdblx(FuncArgs(0)) - Cdblx(FuncArgs(1))
            Case "*"
                FuncRun = Cdblx(FuncArgs(0)) * Cdblx(FuncArgs(1))
            Case "/"
                FuncRun = Cdblx(FuncArgs(0)) / Cdblx(FuncArgs(1))
            Case "^"
                FuncRun = Cdblx(FuncArgs(0)) ^ Cdblx(FuncArgs(1))
            Case "?_?"
                FuncRun = -Cdblx(FuncArgs(0))
            Case "&"
                FuncRun = FuncArgs(0) & FuncArgs(1)
            Case "sin"
                FuncRun = Math.Sin(Cdblx(FuncArgs(0)))
            Case "cos"
                FuncRun = Math.Cos(Cdblx(FuncArgs(0)))
            ' e and pi act as multipliers of their argument, so e(1) is Euler's number and pi(1)
            ' is π.
            Case "e"
                FuncRun = Math.Exp(1) * Cdblx(FuncArgs(0))
            Case "pi"
                FuncRun = Math.Atan(1) * 4 * Cdblx(FuncArgs(0))
            Case "abs"
                FuncRun = Math.Abs(Cdblx(FuncArgs(0)))
            Case "atan"
                FuncRun = Math.Atan(Cdblx(FuncArgs(0)))
            Case "cosh"
                FuncRun = (Math.Exp(Cdblx(FuncArgs(0))) + Math.Exp(-Cdblx(FuncArgs(0)))) / 2
            Case "tanh"
                FuncRun = (Math.Exp(Cdblx(FuncArgs(0))) - Math.Exp(-Cdblx(FuncArgs(0)))) / (Math.Exp(Cdblx(FuncArgs(0))) + Math.Exp(-CDbl(FuncArgs(0))))
            Case "sinh"
                FuncRun = (Math.Exp(Cdblx(FuncArgs(0))) - Math.Exp(-Cdblx(FuncArgs(0)))) / 2
            Case "exp"
                FuncRun = Math.Exp(Cdblx(FuncArgs(0)))
            Case "mod"
                FuncRun = Cdblx(FuncArgs(0)) Mod Cdblx(FuncArgs(1))
            Case "log"
                FuncRun = Math.Log(Cdblx(FuncArgs(1))) / Math.Log(Cdblx(FuncArgs(0)))
            Case "ln"
                FuncRun = Math.Log(Cdblx(FuncArgs(0)))
            Case "lg"
                FuncRun = Math.Log(Cdblx(FuncArgs(0))) / Math.Log(10)
            Case "roundx"
                FuncRun = Roundx(FuncArgs(0), CInt(Cdblx(FuncArgs(1))))
            Case "j"
                FuncRun = j(FuncArgs(0))
            Case "γ"
                FuncRun = Gamma(FuncArgs(0))
            ' Unknown names are lower-cased and passed to the FunctionAdd handler.
            Case Else
                FuncRun = GetOutFuncData(LCase(FuncName), FuncArgs)
        End Select
    End Function
    ''' <summary>
    ''' Converts to Double, giving 0 for any text CDbl rejects and for the empty string.
    ''' </summary>
    Private Function Cdblx(ByVal x As String) As Double
        Try
            Cdblx = CDbl(x)
        Catch
            Cdblx = 0
        End Try
        If x = "" Then Cdblx = 0
    End Function
    ''' <summary>
    ''' Rounds the decimal text x to y places using its digits after ".". For example, "3.14159"
    ''' with y=2 gives xc=14.159, z=14 and "3.14". "2.996" with y=2 rounds z up to 100, which
    ''' carries into the whole part as "3" ("-3" for "-2.996"). Text without "." fails on Xs(1) and
    ''' is returned unchanged.
    ''' </summary>
    Private Function Roundx(ByVal x As String, ByVal y As Integer) As String
        Dim z As Long, xc As Double, xd As String

        If YesD(x) = True Then

            Try
                Dim Xs() As String
                Xs = Split(x, ".")
                xc = CDbl("0." & Xs(1)) * 10 ^ y
                z = Int(xc)
                If xc - Int(xc) >= 0.5 Then
                    z = z + 1
                End If
                If z > 0 Then
                    If z / 10 ^ y < 1 Then
                        xd = Xs(0) & "." & Split(CDec(z / 10 ^ y), ".")(1)
                    ElseIf Xs(0).StartsWith("-") Then
                        xd = CStr(CDbl(Xs(0)) - 1)
                    Else
                        xd = CStr(CDbl(Xs(0)) + 1)
                    End If
                Else
                    ' The rounded fraction is zero, so only the whole part is kept, for example
                    ' "5.001" with y=2 gives "5".
                    xd = Xs(0)
                End If
                Roundx = xd
            Catch
                Roundx = x
            End Try
        Else
            Roundx = x
        End If
    End Function

    ''' <summary>
    ''' True when CDbl can convert x.
    ''' </summary>
    Private Function YesD(ByVal x As String) As Boolean
        On Error Resume Next
        Err.Clear()
        Dim i As Double = CDbl(x)
        If Err.Number = 0 Then
            YesD = True
        Else
            YesD = False
        End If
    End Function

    ''' <summary>
    ''' Factorial of an integer string as text: "5" gives "120" and "0" gives "1". Negative input
    ''' gives an empty string.
    ''' </summary>
    Private Function j(ByVal ni As String) As String
        Dim i As Integer, si As Double
        Dim No As Integer
        No = Integer.Parse(ni)
        If No >= 0 Then
            si = 1
            For i = 1 To No
                si = si * i
            Next
            Return si.ToString()
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Gamma function. Whole numbers of 1 or more use (x-1)!. Other values below 100 are first
    ''' shifted up by N2 = CInt(100 - x), using Γ(x) = Γ(x+N2) / (x(x+1)…(x+N2-1)), with FX1 as that
    ''' product. The result then comes from the Stirling-type formula √(2π/x)·((x + 1/(12x −
    ''' 1/(10x)))/e)^x. For example, 0.5 is shifted to 100.5, because CInt rounds 99.5 to the even
    ''' 100.
    ''' </summary>
    Private Function Gamma(ByVal x As String) As String
        Dim FX1 As Double
        Dim FX2 As Double, N2 As Integer, i As Integer
        Dim CX As Double = Double.Parse(x)
        If CX >= 1 And CX = CInt(CX) Then
            Return j(CStr(CX - 1))
        End If
        Dim NX As Double
        If CX < 100 Then
            NX = 100 - CX
            N2 = CInt(NX)
            FX1 = 1
            For i = 1 To N2
                FX1 = FX1 * (CX + i - 1)
            Next
            CX = CX + N2
            FX2 = (2 * Math.PI / CX) ^ 0.5 * (Math.E ^ (-1) * (CX + 1 / (12 * CX - 1 / (10 * CX)))) ^ CX / FX1
            Return FX2.ToString()
        Else
            FX2 = (2 * Math.PI / CX) ^ 0.5 * (Math.E ^ -1 * (CX + 1 / (12 * CX - 1 / (10 * CX)))) ^ CX
            Return FX2.ToString()
        End If
    End Function

End Class
