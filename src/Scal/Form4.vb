Imports System.Xml

''' <summary>
''' The registration form. It shows the machine value h from mftion.dll for the user to quote, and
''' stores the code the user types in j. Whether that code is valid is decided by the checks in
''' Form1 and Formx, not here.
''' </summary>
Public Class Form4

    Private Jxml As New XmlDocument

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Under the root, items 0, 1 and 2 are c, j and h, as Form1_Load writes them.
        Jxml.Load("mftion.dll")
        TextBox2.Text = Jxml.ChildNodes(1).ChildNodes(2).InnerText
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Writes the typed code into j, keeping c and h, and closes. Nothing is written when the file
    ''' does not load.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Err.Clear()
        Jxml.Load("mftion.dll")
        If Err.Number = 0 Then
            Jxml.ChildNodes(1).ChildNodes(1).InnerText = Trim(TextBox1.Text)
            Jxml.Save("mftion.dll")
        End If
        Me.Close()
    End Sub
End Class
