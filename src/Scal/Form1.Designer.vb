Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    '必需的窗体设计器变量
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ImageList2 = New System.Windows.Forms.ImageList
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(8, 72)
        Me.TextBox1.MaxLength = 65535
        Me.TextBox1.Size = New System.Drawing.Size(224, 21)
        Me.TextBox1.Text = ""
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(24, 35)
        Me.Label2.Size = New System.Drawing.Size(208, 32)
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.Text = "计算结果："
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 96)
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(32, 96)
        Me.PictureBox2.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(56, 96)
        Me.PictureBox3.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(8, 120)
        Me.PictureBox4.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(32, 120)
        Me.PictureBox5.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(56, 120)
        Me.PictureBox6.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(8, 168)
        Me.PictureBox7.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(32, 168)
        Me.PictureBox8.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(56, 168)
        Me.PictureBox9.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(104, 96)
        Me.PictureBox10.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(80, 96)
        Me.PictureBox11.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(80, 120)
        Me.PictureBox12.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(8, 144)
        Me.PictureBox13.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(32, 144)
        Me.PictureBox14.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(56, 144)
        Me.PictureBox15.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(80, 144)
        Me.PictureBox16.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(80, 168)
        Me.PictureBox17.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(104, 120)
        Me.PictureBox18.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(104, 144)
        Me.PictureBox19.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(104, 168)
        Me.PictureBox20.Size = New System.Drawing.Size(22, 22)
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ComboBox1.Items.Add("sum(x1,x2,...,xn) 求和")
        Me.ComboBox1.Items.Add("sumif(x1,x2,...,xn,比效符,条件值) 条件求和")
        Me.ComboBox1.Items.Add("nu(x1,x2,...,xn) 求数据的个数")
        Me.ComboBox1.Items.Add("nuif(x1,x2,...,xn,比较符,条件值) 条件求数据的个数")
        Me.ComboBox1.Items.Add("ave(x1,x2,...,xn) 求平均数")
        Me.ComboBox1.Items.Add("sin(x) 求正弦函数值")
        Me.ComboBox1.Items.Add("cos(x) 求余弦函数值")
        Me.ComboBox1.Items.Add("atan(x) 求指定正切值的角度")
        Me.ComboBox1.Items.Add("j(n) 求n的阶乘")
        Me.ComboBox1.Items.Add("Γ(x) 求Γ函数的值")
        Me.ComboBox1.Items.Add("pi(x) 求圆周率的倍数")
        Me.ComboBox1.Items.Add("ln(x) 求自然对数")
        Me.ComboBox1.Items.Add("lg(x) 求以10为底的对数")
        Me.ComboBox1.Items.Add("log(x,y) 求指定底数的对数")
        Me.ComboBox1.Items.Add("e(x) 求e的倍数")
        Me.ComboBox1.Items.Add("exp(x) 求e的指定次幂")
        Me.ComboBox1.Items.Add("roundx(x,n) 四舍五入")
        Me.ComboBox1.Items.Add("mod(x,y) 求两数相除的余数")
        Me.ComboBox1.Items.Add("abs(x) 求绝对值")
        Me.ComboBox1.Items.Add("cosh(x) 求双曲余弦值")
        Me.ComboBox1.Items.Add("sinh(x) 求双曲正弦值")
        Me.ComboBox1.Items.Add("tanh(x) 求双曲正切值")
        Me.ComboBox1.Items.Add("equ(a,b,c) 求标准一元二次方程的根")
        Me.ComboBox1.Location = New System.Drawing.Point(8, 200)
        Me.ComboBox1.Size = New System.Drawing.Size(192, 20)
        Me.CheckBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.CheckBox1.Location = New System.Drawing.Point(112, 0)
        Me.CheckBox1.Size = New System.Drawing.Size(96, 24)
        Me.CheckBox1.Text = "继承结果"
        Me.Label3.Location = New System.Drawing.Point(8, 33)
        Me.Label3.Size = New System.Drawing.Size(16, 24)
        Me.Label3.Text = "＝"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(16, 232)
        Me.PictureBox21.Size = New System.Drawing.Size(62, 22)
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(88, 232)
        Me.PictureBox22.Size = New System.Drawing.Size(62, 22)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem2)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem3)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem5)
        Me.MenuItem1.Text = "选项"
        Me.MenuItem2.Text = "自定义函数"
        Me.MenuItem3.Text = "退出"
        Me.MenuItem5.Text = "注册"
        Me.MenuItem4.Text = "关于"
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(160, 232)
        Me.PictureBox23.Size = New System.Drawing.Size(62, 22)
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox2.Location = New System.Drawing.Point(168, 120)
        Me.TextBox2.MaxLength = 65535
        Me.TextBox2.Multiline = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(64, 48)
        Me.TextBox2.Text = ""
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(165, 104)
        Me.Label4.Size = New System.Drawing.Size(75, 16)
        Me.Label4.Text = "统计数据框"
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(170, 173)
        Me.PictureBox24.Size = New System.Drawing.Size(62, 22)
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource18"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource19"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource20"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource22"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource23"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource24"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource25"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource26"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource27"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource28"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource29"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource30"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource31"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource32"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource33"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource34"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource35"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource36"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource37"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource38"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource39"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource40"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource41"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource42"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource43"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource44"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource45"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource46"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource47"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource48"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource49"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(22, 22)
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource50"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource51"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource52"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource53"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource54"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource55"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource56"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource57"), System.Drawing.Image))
        Me.ImageList2.ImageSize = New System.Drawing.Size(62, 22)
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(128, 168)
        Me.PictureBox25.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(128, 144)
        Me.PictureBox26.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(128, 120)
        Me.PictureBox27.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(128, 96)
        Me.PictureBox28.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(205, 198)
        Me.PictureBox29.Size = New System.Drawing.Size(22, 22)
        Me.ClientSize = New System.Drawing.Size(234, 289)
        Me.Controls.Add(Me.PictureBox29)
        Me.Controls.Add(Me.PictureBox25)
        Me.Controls.Add(Me.PictureBox26)
        Me.Controls.Add(Me.PictureBox27)
        Me.Controls.Add(Me.PictureBox28)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.PictureBox21)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.PictureBox20)
        Me.Controls.Add(Me.PictureBox19)
        Me.Controls.Add(Me.PictureBox18)
        Me.Controls.Add(Me.PictureBox17)
        Me.Controls.Add(Me.PictureBox16)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "LGX科学计算器"

    End Sub

#End Region

End Class
