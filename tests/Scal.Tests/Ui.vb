Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms the way a user does: Form1 starts in a working directory of its own, buttons
''' raise their Click event, and modal dialogs are worked and closed from Application.Idle.
''' </summary>
Friend Module Ui
    Function StartFresh() As Scal.Form1
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Return Start()
    End Function

    Function Start() As Scal.Form1
        Dim f As New Scal.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Sub Press(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Function Calc(ByVal f As Scal.Form1, ByVal text As String) As String
        f.TextBox1.Text = text
        Press(f.PictureBox9)
        Return f.Label2.Text
    End Function

    ''' <summary>
    ''' Clicks a menu entry that opens a modal dialog of type T, runs act once on the dialog when it
    ''' is open, and returns after the dialog has closed.
    ''' </summary>
    Sub WithDialog(Of T As Form)(ByVal menu As MenuItem, ByVal act As Action(Of T))
        Dim done As Boolean = False
        Dim idle As EventHandler = Sub(s, e)
                                       Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                       If Not done AndAlso d IsNot Nothing AndAlso d.Visible Then
                                           done = True
                                           act(d)
                                       End If
                                   End Sub
        WhileIdle(AddressOf menu.PerformClick, idle)
        Assert.True(done)
    End Sub

    ''' <summary>
    ''' Runs an action, such as a menu click, and runs idle from Application.Idle while the dialogs
    ''' it opens are modal.
    ''' </summary>
    Sub WhileIdle(ByVal act As Action, ByVal idle As EventHandler)
        AddHandler Application.Idle, idle
        Try
            act()
        Finally
            RemoveHandler Application.Idle, idle
        End Try
    End Sub

    ''' <summary>
    ''' Runs an action and closes every form it shows, from Application.Idle, returning their type
    ''' names. Forms already open before the action are left alone.
    ''' </summary>
    Function DialogsClosedWhile(ByVal act As Action) As List(Of String)
        Dim shown As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim seen As New List(Of String)
        WhileIdle(act, Sub(s, e)
                           For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso Not shown.Contains(x)).ToList()
                               seen.Add(d.GetType().Name)
                               d.Close()
                           Next
                       End Sub)
        Return seen
    End Function

    Function Trial() As Xml.XmlDocument
        Dim x As New Xml.XmlDocument
        x.Load("mftion.dll")
        Return x
    End Function
End Module
