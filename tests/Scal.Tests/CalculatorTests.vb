Imports System.IO

''' <summary>
''' Forms opened by this test instance, kept so Dispose can release all of them; xUnit makes a new
''' instance per test, so each test starts with an empty list.
''' </summary>
Public Class CalculatorTests
    Implements IDisposable

    Private ReadOnly Forms As New List(Of Form)

    Private Function Open() As Scal.Form1
        ' Only the first form of a test gets a new temporary working directory, so later forms in
        ' the same test read the trial file and funcs.xml that earlier ones wrote.
        Dim f As Scal.Form1 = If(Forms.Count = 0, StartFresh(), Start())
        Forms.Add(f)
        Return f
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Forms
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub StartCountsTheTrialAndListsUserFunctions()
        Open()
        ' Starting in an empty directory writes the trial file with c at 0; each later start adds
        ' one while h stays the same.
        Assert.Equal("0", Trial().SelectSingleNode("root/c").InnerText)
        Dim h As String = Trial().SelectSingleNode("root/h").InnerText
        Open()
        Assert.Equal("1", Trial().SelectSingleNode("root/c").InnerText)
        Assert.Equal(h, Trial().SelectSingleNode("root/h").InnerText)
        ' funcs.xml is written before the third start, so that form lists sq in ComboBox1 as its
        ' last entry.
        File.WriteAllText("funcs.xml", "<?xml version='1.0' encoding='utf-8'?><Root><sq><![CDATA[平方]]><![CDATA['x'^2]]><![CDATA[1]]></sq></Root>")
        Dim f As Scal.Form1 = Open()
        Assert.Equal("2", Trial().SelectSingleNode("root/c").InnerText)
        Assert.Equal("sq(x) 平方", f.ComboBox1.Items(f.ComboBox1.Items.Count - 1))
    End Sub

    ''' <summary>
    ''' 2^3^2 giving 512 shows ^ groups from the right (2^9, not 8^2 = 64); 1&amp;2 joins the digits
    ''' as text; × and ÷ act as * and /; blanks after a closing bracket are ignored.
    ''' </summary>
    <Theory>
    <InlineData("1+2*3", "7")>
    <InlineData("2^3^2", "512")>
    <InlineData("-3+5", "2")>
    <InlineData("(1+2)  *3", "9")>
    <InlineData("(1+2)  ", "3")>
    <InlineData("3×4÷2", "6")>
    <InlineData("1&2", "12")>
    <InlineData("log(2,8)", "3")>
    <InlineData("j(5)", "120")>
    <InlineData("roundx(2.346,2)", "2.35")>
    <InlineData("mod(7,3)", "1")>
    Public Sub EqualsEvaluatesOperatorsAndBuiltIns(ByVal input As String, ByVal result As String)
        Assert.Equal(result, Calc(Open(), input))
    End Sub

    <Fact>
    Public Sub GammaOfOneHalfIsTheRootOfPi()
        ' Γ(0.5) is compared with √π to six decimal places, since the result is not exact.
        Assert.Equal(Math.Sqrt(Math.PI), CDbl(Calc(Open(), "Γ(0.5)")), 6)
    End Sub

    ''' <summary>
    ''' nu counts its arguments (3 for 3,7,7); sumif and nuif keep values above 4, so 5+8 = 13 and
    ''' two values; equ(1,-3,2) gives the roots of x²-3x+2 as "2,1".
    ''' </summary>
    <Theory>
    <InlineData("sum(1,2,3)", "6")>
    <InlineData("ave(2,4,9)", "5")>
    <InlineData("nu(3,7,7)", "3")>
    <InlineData("sumif(1,5,8,"">"",4)", "13")>
    <InlineData("nuif(1,5,8,"">"",4)", "2")>
    <InlineData("equ(1,-3,2)", "2,1")>
    Public Sub HostAnswersStatisticsAndEquations(ByVal input As String, ByVal result As String)
        Assert.Equal(result, Calc(Open(), input))
    End Sub

    <Fact>
    Public Sub DataBoxFillsD()
        Dim f As Scal.Form1 = Open()
        ' The text in TextBox2 replaces <D> in the expression, so sum(<D>) becomes sum(1,2,3).
        f.TextBox2.Text = "1,2,3"
        Assert.Equal("6", Calc(f, "sum(<D>)"))
        ' An unknown function leaves the result label empty rather than showing a value.
        Assert.Equal("", Calc(f, "nosuch(1)"))
    End Sub

    <Fact>
    Public Sub ChainingUsesTheLastResult()
        Dim f As Scal.Form1 = Open()
        Assert.Equal("5", Calc(f, "2+3"))
        ' CheckBox1 puts 继承结果() in the input, which stands for the last result 5, so ×2 gives 10;
        ' the input keeps that text after each evaluation.
        Press(f.CheckBox1)
        Assert.Equal("继承结果()", f.TextBox1.Text)
        Assert.Equal("10", Calc(f, "继承结果()*2"))
        Assert.Equal("继承结果()", f.TextBox1.Text)
    End Sub

    ''' <summary>
    ''' The expected values equal terms for n = 1 to 4: 1+2+3+4 = 10 and 1+4+9+16 = 30; a missing
    ''' closing bracket is accepted.
    ''' </summary>
    <Theory>
    <InlineData("pro(1,'n','n',>,3)", "10")>
    <InlineData("pro(1,'n'^2,'n'^2,>,10)", "30")>
    <InlineData("pro(1,'n','n',>,3", "10")>
    Public Sub ProSumsASeries(ByVal input As String, ByVal result As String)
        Assert.Equal(result, Calc(Open(), input))
    End Sub

    <Fact>
    Public Sub GralIntegratesWithSimpson()
        Dim f As Scal.Form1 = Open()
        ' Two Simpson intervals on [0,2] give (1/3)(0+4·1+4) = 8/3, exact for a quadratic; x+1
        ' gives (1/3)(1+4·2+3) = 4.
        Assert.Equal(8 / 3, CDbl(Calc(f, "gral('nx'^2,0,2,2)")), 9)
        Assert.Equal("4", Calc(f, "gral(sum('nx',1),0,2,2)"))
        Assert.Equal(8 / 3, CDbl(Calc(f, "gral('nx'^2,0,2,2")), 9)
        ' An unknown function inside the bounds makes the whole integral empty.
        Assert.Equal("", Calc(f, "gral('nx'^2,0,nosuch(2),2)"))
    End Sub

    <Fact>
    Public Sub KeypadAndHelpersWriteTheInput()
        Dim f As Scal.Form1 = Open()
        ' These five presses, then the ComboBox1 selection and PictureBox21, build the input text
        ' checked below.
        Press(f.PictureBox13)
        Press(f.PictureBox20)
        Press(f.PictureBox14)
        Press(f.PictureBox18)
        Press(f.PictureBox24)
        f.ComboBox1.SelectedIndex = 0
        Press(f.PictureBox21)
        Assert.Equal("1+2×<D>sum()", f.TextBox1.Text)
        Press(f.PictureBox22)
        Assert.Equal("", f.TextBox1.Text)
        f.TextBox2.Text = "1"
        Calc(f, "1+1")
        ' PictureBox23 clears the result, the data box and the input together.
        Press(f.PictureBox23)
        Assert.Equal("", f.Label2.Text & f.TextBox2.Text & f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub UserFunctionsAreSavedLoadedAndUsed()
        Dim f As Scal.Form1 = Open()
        ' In the function dialog, PictureBox22 saves the entry and PictureBox31 loads the body of
        ' the name chosen in ComboBox2 back into TextBox1.
        WithDialog(Of Scal.Formx)(f.MenuItem2,
            Sub(d)
                d.TextBox2.Text = "sq"
                d.TextBox3.Text = "平方"
                d.TextBox1.Text = "'x'^2"
                d.TextBox4.Text = "1"
                Press(d.PictureBox22)
                d.ComboBox2.SelectedItem = "sq"
                Press(d.PictureBox31)
                Assert.Equal("'x'^2", d.TextBox1.Text)
                ' A name with a space is rejected with a message box, and the loaded body stays
                ' unchanged.
                d.TextBox2.Text = "s q"
                Assert.Contains("MessageBoxForm", DialogsClosedWhile(Sub() Press(d.PictureBox22)))
                Assert.Equal("'x'^2", d.TextBox1.Text)
                d.Close()
            End Sub)
        ' A saved function is written to funcs.xml, listed in ComboBox1 and usable in expressions,
        ' even without a closing bracket.
        Assert.True(File.ReadAllText("funcs.xml").Contains("<sq>"))
        Assert.Contains("sq(x) 平方", f.ComboBox1.Items.Cast(Of String)())
        Assert.Equal("10", Calc(f, "sq(3)+1"))
        Assert.Equal("9", Calc(f, "sq(3"))
    End Sub

    <Fact>
    Public Sub AboutBoxOpensAndCloses()
        Dim f As Scal.Form1 = Open()
        WithDialog(Of Scal.Form2)(f.MenuItem4, Sub(d) d.Button1.PerformClick())
        Assert.Empty(Application.OpenForms.OfType(Of Scal.Form2)())
    End Sub

    <Fact>
    Public Sub RegistrationStoresTheCodeAndAWrongOneKeepsCounting()
        Dim f As Scal.Form1 = Open()
        ' The registration dialog shows h; entering a code stores it as j, resets c to 0 and keeps
        ' h, and the next start counts from there.
        Dim h As String = Trial().SelectSingleNode("root/h").InnerText
        WithDialog(Of Scal.Form4)(f.MenuItem5,
            Sub(d)
                Assert.Equal(h, d.TextBox2.Text)
                d.TextBox1.Text = "12345"
                d.Button1.PerformClick()
            End Sub)
        Assert.Equal("0", Trial().SelectSingleNode("root/c").InnerText)
        Assert.Equal("12345", Trial().SelectSingleNode("root/j").InnerText)
        Assert.Equal(h, Trial().SelectSingleNode("root/h").InnerText)
        Open()
        Assert.Equal("1", Trial().SelectSingleNode("root/c").InnerText)
    End Sub

    <Fact>
    Public Sub EndedTrialSendsUserFunctionsToRegistration()
        Dim f As Scal.Form1 = Open()
        ' With the trial file rewritten to c of 80, the function menu item opens Form4 instead of
        ' the function dialog.
        File.WriteAllText("mftion.dll", "<?xml version='1.0' encoding='utf-8'?><root><c>80</c><j>12345</j><h>123.456</h></root>")
        Assert.Contains("Form4", DialogsClosedWhile(AddressOf f.MenuItem2.PerformClick))
    End Sub
End Class
