' Lets the user type formulas with picture-box buttons and keep named custom functions in
' funcs.xml, after a trial check on load. Both XmlDocument fields expect a declaration followed by
' a root element, so the code reaches that root as ChildNodes(1). Each function is an element
' named after the function and holding three CDATA children, filled from TextBox3, TextBox1 and
' TextBox4 in that order. Load fills ComboBox2 from the file; the save and delete buttons edit the
' in-memory document, write the whole file and rebuild ComboBox2; the load button copies a
' selected entry back into the text boxes.
Imports System.Xml

Public Class Formx

    ''' <summary>
    ''' In-memory copy of funcs.xml. The save, delete and load buttons all read or change it, and
    ''' ComboBox2 is rebuilt from its root's children each time it changes.
    ''' </summary>
    Private XmlData As New XmlDocument
    ''' <summary>
    ''' Holds the contents of mftion.dll, parsed as XML; only the trial check in Formx_Load reads
    ''' it.
    ''' </summary>
    Private Jxml As New XmlDocument

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Application.Run blocks until the form it was given is closed, so the program ends when that
    ''' form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Form1)
    End Sub
    ''' <summary>
    ''' Assigning SelectedText replaces whatever is selected in TextBox1, or inserts at the caret
    ''' when nothing is selected. Every button click handler below inserts its token into the
    ''' formula this way.
    ''' </summary>
    Private Sub PictureBox1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        TextBox1.SelectedText = "7"

    End Sub
    ''' <summary>
    ''' Inserts the quoted token 'n' as a whole. The buttons for 'x' and 'nx' work the same way, so
    ''' each token goes in as one piece.
    ''' </summary>
    Private Sub PictureBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        TextBox1.SelectedText = "'n'"
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        TextBox1.SelectedText = "8"
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        TextBox1.SelectedText = "9"
    End Sub

    ''' <summary>
    ''' Runs the trial check first and then fills ComboBox2 from funcs.xml. Neither branch of the
    ''' check closes the form, so the function list is still loaded after Form4 is dismissed.
    ''' </summary>
    Private Sub Formx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With Resume Next, a failing statement does not stop the handler. Err.Number is cleared
        ' before each load and checked afterwards, so only that load's failure is tested.
        On Error Resume Next
        Dim j As Integer
        Err.Clear()
        ' mftion.dll is read as an XML document. A missing or malformed file leaves a nonzero
        ' Err.Number and takes the Else branch below.
        Jxml.Load("mftion.dll")
        If Err.Number = 0 Then
            ' VB reads this as (stored text = computed text) = False, so the inner block runs only
            ' when the root's second child differs from the hash code of the third child's text
            ' plus 28347, written in decimal. For example, a hash of 1000 would need the text
            ' "29347".
            If Jxml.ChildNodes(1).ChildNodes(1).InnerText = (Jxml.ChildNodes(1).ChildNodes(2).InnerText.GetHashCode + 28347).ToString = False Then
                ' The root's first child is parsed as an integer. Values below 80 fall into the
                ' empty branch and do nothing; 80 or more leads to the message and Form4.
                If Integer.Parse(Jxml.ChildNodes(1).ChildNodes(0).InnerText) < 80 Then
                Else
                    ' The message says the trial period is over, custom functions can no longer be
                    ' used, and registration is needed to keep using them. Form4 is then shown
                    ' modally, so loading waits until it closes.
                    MsgBox("你的试用期已满，不能再使用自定义函数功能，如果你要继续使用此功能，请注册。")
                    Dim Form4 As New Scal.Form4
                    Form4.ShowDialog()
                End If
            End If
        Else
            ' Shows the same trial-expired message and Form4 when mftion.dll could not be loaded
            ' at all.
            MsgBox("你的试用期已满，不能再使用自定义函数功能，如果你要继续使用此功能，请注册。")
            Dim Form4 As New Scal.Form4
            Form4.ShowDialog()
        End If

        Err.Clear()
        XmlData.Load("funcs.xml")
        If Err.Number <> 0 Then
            ' If funcs.xml is missing or unreadable, the handler starts from an empty root, so
            ' ChildNodes(1) exists for the loop below and for later saves.
            XmlData.LoadXml("<?xml version='1.0' encoding='utf-8'?><Root></Root>")
        End If
        ' The blank first entry means "no function selected". The load button clears the fields
        ' for it, and removing a node named by it finds nothing.
        ComboBox2.Items.Add("")
        ' Each child element of the root is one saved function, and its element name is the
        ' function name listed in ComboBox2.
        For j = 0 To XmlData.ChildNodes(1).ChildNodes.Count - 1
            ComboBox2.Items.Add(XmlData.ChildNodes(1).ChildNodes(j).Name)
        Next j
        ' Puts the caret in the formula box, so the button inserts land there at once.
        TextBox1.Focus()

    End Sub

    Private Sub PictureBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        TextBox1.SelectedText = "<>"
    End Sub

    Private Sub PictureBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox18.Click
        TextBox1.SelectedText = "<D>"
    End Sub

    Private Sub PictureBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox19.Click
        TextBox1.SelectedText = "-"
    End Sub

    Private Sub PictureBox20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox20.Click
        TextBox1.SelectedText = "+"
    End Sub

    Private Sub PictureBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox16.Click
        TextBox1.SelectedText = "^"
    End Sub

    Private Sub PictureBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        TextBox1.SelectedText = "("
    End Sub

    Private Sub PictureBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        TextBox1.SelectedText = ")"
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        TextBox1.SelectedText = "4"
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        TextBox1.SelectedText = "5"
    End Sub

    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        TextBox1.SelectedText = "6"
    End Sub

    Private Sub PictureBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        TextBox1.SelectedText = "1"
    End Sub

    Private Sub PictureBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        TextBox1.SelectedText = "2"
    End Sub

    Private Sub PictureBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        TextBox1.SelectedText = "3"
    End Sub

    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        TextBox1.SelectedText = "0"
    End Sub

    Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        TextBox1.SelectedText = "."
    End Sub

    Private Sub PictureBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox17.Click
        TextBox1.SelectedText = ","
    End Sub

    Private Sub PictureBox28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox28.Click
        TextBox1.SelectedText = ">"
    End Sub

    Private Sub PictureBox27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox27.Click
        TextBox1.SelectedText = "<"
    End Sub

    Private Sub PictureBox26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        TextBox1.SelectedText = "="
    End Sub

    Private Sub PictureBox25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        TextBox1.SelectedText = "'nx'"
    End Sub

    Private Sub PictureBox30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox30.Click
        TextBox1.SelectedText = "'x'"
    End Sub

    Private Sub PictureBox29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox29.Click
        TextBox1.SelectedText = "*"
    End Sub

    Private Sub PictureBox24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox24.Click
        TextBox1.SelectedText = "/"
    End Sub
    ''' <summary>
    ''' Inserts only the name chosen in ComboBox1 with empty parentheses after it. For example
    ''' "sin(x)" splits at "(" into "sin" and "x)", and "sin()" is inserted; text with no "(" is
    ''' inserted whole before "()".
    ''' </summary>
    Private Sub PictureBox21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        Dim tmp() As String
        tmp = Split(ComboBox1.Text, "(")
        TextBox1.SelectedText = tmp(0) + "()"
    End Sub

    ''' <summary>
    ''' Each button shows its pressed image on MouseDown and its released image on MouseUp. Its two
    ''' images sit at neighbouring ImageList1 indices, with the pressed one at the odd index just
    ''' after the released one, here 1 and 0.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Image = ImageList1.Images.Item(1)
    End Sub
    ''' <summary>
    ''' Restores the released image, so the button looks pressed only while the mouse button is
    ''' held.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Image = ImageList1.Images.Item(0)
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image = ImageList1.Images.Item(3)
    End Sub
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image = ImageList1.Images.Item(2)
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image = ImageList1.Images.Item(5)
    End Sub
    Private Sub PictureBox3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image = ImageList1.Images.Item(4)
    End Sub

    Private Sub PictureBox11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseDown
        PictureBox11.Image = ImageList1.Images.Item(7)
    End Sub
    Private Sub PictureBox11_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox11.MouseUp
        PictureBox11.Image = ImageList1.Images.Item(6)
    End Sub

    ''' <summary>
    ''' This button follows the same pattern with pair 47/46; the indices do not follow the box
    ''' numbers, so each pair is set here by hand.
    ''' </summary>
    Private Sub PictureBox10_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseDown
        PictureBox10.Image = ImageList1.Images.Item(47)
    End Sub
    Private Sub PictureBox10_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox10.MouseUp
        PictureBox10.Image = ImageList1.Images.Item(46)
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Image = ImageList1.Images.Item(11)
    End Sub
    Private Sub PictureBox4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseUp
        PictureBox4.Image = ImageList1.Images.Item(10)
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Image = ImageList1.Images.Item(13)
    End Sub
    Private Sub PictureBox5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Image = ImageList1.Images.Item(12)
    End Sub

    Private Sub PictureBox6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseDown
        PictureBox6.Image = ImageList1.Images.Item(15)
    End Sub
    Private Sub PictureBox6_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox6.MouseUp
        PictureBox6.Image = ImageList1.Images.Item(14)
    End Sub

    Private Sub PictureBox12_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseDown
        PictureBox12.Image = ImageList1.Images.Item(17)
    End Sub
    Private Sub PictureBox12_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox12.MouseUp
        PictureBox12.Image = ImageList1.Images.Item(16)
    End Sub

    Private Sub PictureBox18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseDown
        PictureBox18.Image = ImageList1.Images.Item(63)
    End Sub
    Private Sub PictureBox18_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox18.MouseUp
        PictureBox18.Image = ImageList1.Images.Item(62)
    End Sub

    Private Sub PictureBox13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseDown
        PictureBox13.Image = ImageList1.Images.Item(21)
    End Sub
    Private Sub PictureBox13_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox13.MouseUp
        PictureBox13.Image = ImageList1.Images.Item(20)
    End Sub

    Private Sub PictureBox14_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseDown
        PictureBox14.Image = ImageList1.Images.Item(23)
    End Sub
    Private Sub PictureBox14_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox14.MouseUp
        PictureBox14.Image = ImageList1.Images.Item(22)
    End Sub

    Private Sub PictureBox15_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseDown
        PictureBox15.Image = ImageList1.Images.Item(25)
    End Sub
    Private Sub PictureBox15_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox15.MouseUp
        PictureBox15.Image = ImageList1.Images.Item(24)
    End Sub

    Private Sub PictureBox16_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseDown
        PictureBox16.Image = ImageList1.Images.Item(27)
    End Sub
    Private Sub PictureBox16_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox16.MouseUp
        PictureBox16.Image = ImageList1.Images.Item(26)
    End Sub

    Private Sub PictureBox19_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseDown
        PictureBox19.Image = ImageList1.Images.Item(29)
    End Sub
    Private Sub PictureBox19_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox19.MouseUp
        PictureBox19.Image = ImageList1.Images.Item(28)
    End Sub

    Private Sub PictureBox7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.Image = ImageList1.Images.Item(31)
    End Sub
    Private Sub PictureBox7_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.Image = ImageList1.Images.Item(30)
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.Image = ImageList1.Images.Item(33)
    End Sub
    Private Sub PictureBox8_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseUp
        PictureBox8.Image = ImageList1.Images.Item(32)
    End Sub

    Private Sub PictureBox9_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox9.Image = ImageList1.Images.Item(57)
    End Sub
    Private Sub PictureBox9_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox9.MouseUp
        PictureBox9.Image = ImageList1.Images.Item(56)
    End Sub

    Private Sub PictureBox17_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseDown
        PictureBox17.Image = ImageList1.Images.Item(37)
    End Sub
    Private Sub PictureBox17_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox17.MouseUp
        PictureBox17.Image = ImageList1.Images.Item(36)
    End Sub

    Private Sub PictureBox20_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseDown
        PictureBox20.Image = ImageList1.Images.Item(39)
    End Sub
    Private Sub PictureBox20_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox20.MouseUp
        PictureBox20.Image = ImageList1.Images.Item(38)
    End Sub

    ''' <summary>
    ''' PictureBox21 to PictureBox23 take their image pairs from ImageList2, starting again at index
    ''' 0 there.
    ''' </summary>
    Private Sub PictureBox21_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseDown
        PictureBox21.Image = ImageList2.Images.Item(1)
    End Sub
    Private Sub PictureBox21_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox21.MouseUp
        PictureBox21.Image = ImageList2.Images.Item(0)
    End Sub

    Private Sub PictureBox22_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseDown
        PictureBox22.Image = ImageList2.Images.Item(3)
    End Sub
    Private Sub PictureBox22_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox22.MouseUp
        PictureBox22.Image = ImageList2.Images.Item(2)
    End Sub

    Private Sub PictureBox23_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseDown
        PictureBox23.Image = ImageList2.Images.Item(5)
    End Sub
    Private Sub PictureBox23_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox23.MouseUp
        PictureBox23.Image = ImageList2.Images.Item(4)
    End Sub

    Private Sub PictureBox28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseDown
        PictureBox28.Image = ImageList1.Images.Item(41)
    End Sub
    Private Sub PictureBox28_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox28.MouseUp
        PictureBox28.Image = ImageList1.Images.Item(40)
    End Sub

    Private Sub PictureBox27_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseDown
        PictureBox27.Image = ImageList1.Images.Item(43)
    End Sub
    Private Sub PictureBox27_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox27.MouseUp
        PictureBox27.Image = ImageList1.Images.Item(42)
    End Sub

    Private Sub PictureBox26_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseDown
        PictureBox26.Image = ImageList1.Images.Item(45)
    End Sub
    Private Sub PictureBox26_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox26.MouseUp
        PictureBox26.Image = ImageList1.Images.Item(44)
    End Sub

    Private Sub PictureBox25_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseDown
        PictureBox25.Image = ImageList1.Images.Item(59)
    End Sub
    Private Sub PictureBox25_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox25.MouseUp
        PictureBox25.Image = ImageList1.Images.Item(58)
    End Sub

    Private Sub PictureBox24_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseDown
        PictureBox24.Image = ImageList1.Images.Item(53)
    End Sub
    Private Sub PictureBox24_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox24.MouseUp
        PictureBox24.Image = ImageList1.Images.Item(52)
    End Sub

    Private Sub PictureBox29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseDown
        PictureBox29.Image = ImageList1.Images.Item(51)
    End Sub
    Private Sub PictureBox29_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox29.MouseUp
        PictureBox29.Image = ImageList1.Images.Item(50)
    End Sub

    Private Sub PictureBox30_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseDown
        PictureBox30.Image = ImageList1.Images.Item(49)
    End Sub
    Private Sub PictureBox30_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox30.MouseUp
        PictureBox30.Image = ImageList1.Images.Item(48)
    End Sub

    Private Sub PictureBox31_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseDown
        PictureBox31.Image = ImageList1.Images.Item(55)
    End Sub
    Private Sub PictureBox31_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox31.MouseUp
        PictureBox31.Image = ImageList1.Images.Item(54)
    End Sub

    Private Sub PictureBox32_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseDown
        PictureBox32.Image = ImageList1.Images.Item(61)
    End Sub
    Private Sub PictureBox32_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox32.MouseUp
        PictureBox32.Image = ImageList1.Images.Item(60)
    End Sub

    ''' <summary>
    ''' Closing the form ends the session with the function editor; funcs.xml is written only by the
    ''' save and delete buttons.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the definition in the text boxes as a function named by TextBox2, replacing both the
    ''' entry that was being edited and any entry that already has the new name.
    ''' </summary>
    Private Sub PictureBox22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        On Error Resume Next
        ' All four fields must be non-empty; otherwise only a message saying the definition is
        ' incomplete is shown, and nothing is changed.
        If Not TextBox2.Text = "" And Not TextBox1.Text = "" And Not TextBox3.Text = "" And Not TextBox4.Text = "" Then
            Dim CNode As XmlNode
            Dim FieldNode As XmlNode
            Dim j As Integer
            Err.Clear()
            ' The function name becomes the element name itself, so it must be a valid XML element
            ' name. A name with spaces or a leading digit cannot be created, and then nothing is
            ' removed or saved and the fields are kept.
            CNode = XmlData.CreateNode(XmlNodeType.Element, TextBox2.Text, "")
            If Err.Number <> 0 Then
                ' The message asks the user to check the function name.
                MsgBox("函数名无效，请检查。")
                Exit Sub
            End If
            ' Removes the entry currently selected in ComboBox2, so an edited function can be
            ' renamed without leaving its old name behind. Item returns Nothing when no child has
            ' that name, for example the blank entry; RemoveChild then raises an error, which
            ' Resume Next skips.
            XmlData.ChildNodes(1).RemoveChild(XmlData.ChildNodes(1).Item(ComboBox2.Text))
            ' Removes any entry already using the new name, so saving under an existing name
            ' replaces it and no duplicate is created. When both removals target the same node,
            ' the second finds nothing and its error is skipped.
            XmlData.ChildNodes(1).RemoveChild(XmlData.ChildNodes(1).Item(TextBox2.Text))
            ' The three CDATA sections must be appended in this order (TextBox3, TextBox1,
            ' TextBox4), because the load button reads them back by position 0, 1 and 2.
            FieldNode = XmlData.CreateNode(XmlNodeType.CDATA, "Field", "")
            FieldNode.Value = TextBox3.Text
            CNode.AppendChild(FieldNode)
            FieldNode = XmlData.CreateNode(XmlNodeType.CDATA, "Field", "")
            FieldNode.Value = TextBox1.Text
            CNode.AppendChild(FieldNode)
            FieldNode = XmlData.CreateNode(XmlNodeType.CDATA, "Field", "")
            FieldNode.Value = TextBox4.Text
            CNode.AppendChild(FieldNode)
            ' The new element is appended after all others, so an edited function moves to the end
            ' of the list.
            XmlData.ChildNodes(1).AppendChild(CNode)
            ' funcs.xml is overwritten with the whole document on each save, so the file always
            ' matches the list rebuilt below. When it cannot be written, the fields are kept.
            Err.Clear()
            XmlData.Save("funcs.xml")
            If Err.Number <> 0 Then
                ' The message says saving the function failed, followed by the error description.
                MsgBox("函数保存失败：" & Err.Description)
                Exit Sub
            End If
            ' The list is rebuilt from the document rather than patched, so it always matches the
            ' saved file, including removed and renamed entries.
            ComboBox2.Items.Clear()
            ComboBox2.Items.Add("")
            For j = 0 To XmlData.ChildNodes(1).ChildNodes.Count - 1
                ComboBox2.Items.Add(XmlData.ChildNodes(1).ChildNodes(j).Name)
            Next j
            ' Selecting the blank entry together with clearing the fields leaves no function
            ' selected, so the next save creates a new entry and removes none by the old name.
            ComboBox2.SelectedIndex = 0
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox1.Text = ""
            TextBox4.Text = ""
        Else
            MsgBox("函数定义信息不全。")
        End If
    End Sub

    ''' <summary>
    ''' Deletes the function selected in ComboBox2, rebuilds the list, writes funcs.xml and clears
    ''' the fields. With the blank entry selected, the removal fails silently, but the file is still
    ''' rewritten and the fields are still cleared.
    ''' </summary>
    Private Sub PictureBox23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox23.Click
        On Error Resume Next
        Dim j As Integer
        ' Item looks up the first child element with the selected name; any error from a missing
        ' name is skipped by Resume Next.
        XmlData.ChildNodes(1).RemoveChild(XmlData.ChildNodes(1).Item(ComboBox2.Text))
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("")
        For j = 0 To XmlData.ChildNodes(1).ChildNodes.Count - 1
            ComboBox2.Items.Add(XmlData.ChildNodes(1).ChildNodes(j).Name)
        Next j
        ' A failed write here is skipped without a message. The in-memory list has already
        ' changed, so the file may then differ from what ComboBox2 shows.
        XmlData.Save("funcs.xml")
        ComboBox2.SelectedIndex = 0
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox1.Text = ""
        TextBox4.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the stored definition of the function selected in ComboBox2 into the text boxes; the
    ''' blank entry clears them instead. This handler has no error trap, so the lookup depends on
    ''' the list having been built from XmlData.
    ''' </summary>
    Private Sub PictureBox31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox31.Click
        If Not ComboBox2.Text = "" Then
            TextBox2.Text = ComboBox2.Text
            ' Reads the CDATA children by position, in the order the save button wrote them: 0 to
            ' TextBox3, 1 to the formula box TextBox1, and 2 to TextBox4. Item returns the first
            ' element with the name, so of duplicate names in the file only the first is shown.
            TextBox3.Text = XmlData.ChildNodes(1).Item(ComboBox2.Text).ChildNodes(0).Value
            TextBox2.Text = ComboBox2.Text
            TextBox1.Text = XmlData.ChildNodes(1).Item(ComboBox2.Text).ChildNodes(1).Value
            TextBox4.Text = XmlData.ChildNodes(1).Item(ComboBox2.Text).ChildNodes(2).Value
        Else
            TextBox2.Text = ""
            TextBox3.Text = ""
            TextBox1.Text = ""
            TextBox4.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shows the full text of the ComboBox1 entry in a message box, including any part after "("
    ''' that the insert button drops.
    ''' </summary>
    Private Sub PictureBox32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.Click
        If Not ComboBox1.Text = "" Then
            MsgBox(ComboBox1.Text)
        End If
    End Sub
End Class
