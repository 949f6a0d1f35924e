Partial Class Formx
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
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
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Formx))
        Me.TextBox1 = New System.Windows.Forms.TextBox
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
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ImageList2 = New System.Windows.Forms.ImageList
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.TextBox1.Location = New System.Drawing.Point(5, 104)
        Me.TextBox1.MaxLength = 65535
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(224, 38)
        Me.TextBox1.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(82, 144)
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(106, 144)
        Me.PictureBox2.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(130, 144)
        Me.PictureBox3.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(10, 144)
        Me.PictureBox4.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(34, 144)
        Me.PictureBox5.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(58, 144)
        Me.PictureBox6.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(10, 168)
        Me.PictureBox7.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(34, 168)
        Me.PictureBox8.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(130, 168)
        Me.PictureBox9.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(82, 192)
        Me.PictureBox10.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(154, 144)
        Me.PictureBox11.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(154, 168)
        Me.PictureBox12.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(58, 168)
        Me.PictureBox13.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(82, 168)
        Me.PictureBox14.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(106, 168)
        Me.PictureBox15.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(202, 192)
        Me.PictureBox16.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(178, 192)
        Me.PictureBox17.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(154, 192)
        Me.PictureBox18.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox19
        '
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(202, 144)
        Me.PictureBox19.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(202, 168)
        Me.PictureBox20.Size = New System.Drawing.Size(22, 22)
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.ComboBox1.Items.Add("pro(x,f,r,比较符,比较值) 返回一个级数基于某比较值的和。其中x为自变量值，f为级数通项表达式（自变量用'nx‘来表示，第n项用'n'来表示），r为误差估计通项表达式（自变量用'nx‘来表示，第n项用'n'来表示）")
        Me.ComboBox1.Items.Add("gral(f,a,b,n) 用辛卜生法求函数f的定积分。其中f为函数表达式，变量用‘nx’来表示，a为积分下限，b为积分上限，n为分割次数（n越大，越精确）")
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
        Me.ComboBox1.Location = New System.Drawing.Point(5, 216)
        Me.ComboBox1.Size = New System.Drawing.Size(195, 20)
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(8, 240)
        Me.PictureBox21.Size = New System.Drawing.Size(62, 22)
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(85, 240)
        Me.PictureBox22.Size = New System.Drawing.Size(62, 22)
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(160, 240)
        Me.PictureBox23.Size = New System.Drawing.Size(62, 22)
        '
        'ImageList1
        '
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
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource50"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource51"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource52"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource53"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource54"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource55"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource56"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource57"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource58"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource59"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource60"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource61"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource62"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource63"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(22, 22)
        '
        'ImageList2
        '
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource64"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource65"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource66"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource67"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource68"), System.Drawing.Image))
        Me.ImageList2.Images.Add(CType(resources.GetObject("resource69"), System.Drawing.Image))
        Me.ImageList2.ImageSize = New System.Drawing.Size(62, 22)
        '
        'PictureBox25
        '
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(130, 192)
        Me.PictureBox25.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox26
        '
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(58, 192)
        Me.PictureBox26.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox27
        '
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(34, 192)
        Me.PictureBox27.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox28
        '
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(10, 192)
        Me.PictureBox28.Size = New System.Drawing.Size(22, 22)
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.ComboBox2.Location = New System.Drawing.Point(128, 3)
        Me.ComboBox2.Size = New System.Drawing.Size(80, 20)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(5, 6)
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.Text = "函数名称："
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.TextBox3.Location = New System.Drawing.Point(72, 24)
        Me.TextBox3.Multiline = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(157, 32)
        Me.TextBox3.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(5, 33)
        Me.Label4.Size = New System.Drawing.Size(83, 16)
        Me.Label4.Text = "函数说明："
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(5, 87)
        Me.Label3.Size = New System.Drawing.Size(96, 14)
        Me.Label3.Text = "解析算式："
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        'PictureBox24
        '
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(178, 144)
        Me.PictureBox24.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox29
        '
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(178, 168)
        Me.PictureBox29.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox30
        '
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(106, 192)
        Me.PictureBox30.Size = New System.Drawing.Size(22, 22)
        '
        'PictureBox31
        '
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(209, 1)
        Me.PictureBox31.Size = New System.Drawing.Size(22, 22)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(5, 61)
        Me.Label5.Size = New System.Drawing.Size(83, 16)
        Me.Label5.Text = "参数个数："
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.TextBox2.Location = New System.Drawing.Point(72, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Size = New System.Drawing.Size(55, 20)
        Me.TextBox2.Text = ""
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.TextBox4.Location = New System.Drawing.Point(72, 57)
        Me.TextBox4.Size = New System.Drawing.Size(157, 21)
        Me.TextBox4.Text = ""
        '
        'PictureBox32
        '
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.Location = New System.Drawing.Point(202, 216)
        Me.PictureBox32.Size = New System.Drawing.Size(22, 22)
        '
        'Formx
        '
        Me.ClientSize = New System.Drawing.Size(234, 289)
        Me.Controls.Add(Me.PictureBox32)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox31)
        Me.Controls.Add(Me.PictureBox24)
        Me.Controls.Add(Me.PictureBox29)
        Me.Controls.Add(Me.PictureBox30)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox25)
        Me.Controls.Add(Me.PictureBox26)
        Me.Controls.Add(Me.PictureBox27)
        Me.Controls.Add(Me.PictureBox28)
        Me.Controls.Add(Me.PictureBox23)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.PictureBox21)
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
        Me.Font = New System.Drawing.Font("宋体", 9, System.Drawing.FontStyle.Regular)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Text = "自定义函数"

    End Sub

End Class
