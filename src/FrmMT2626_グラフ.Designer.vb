<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMT2626_グラフ
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMT2626_グラフ))
        Me.TabCon = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.MSChart1 = New AxMSChart20Lib.AxMSChart
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TextBox17 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MSChart2 = New AxMSChart20Lib.AxMSChart
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.MSChart3 = New AxMSChart20Lib.AxMSChart
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.MSChart4 = New AxMSChart20Lib.AxMSChart
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.TextBox18 = New System.Windows.Forms.TextBox
        Me.TextBox19 = New System.Windows.Forms.TextBox
        Me.TextBox20 = New System.Windows.Forms.TextBox
        Me.MSChart5 = New AxMSChart20Lib.AxMSChart
        Me.txtTenpofrom = New System.Windows.Forms.TextBox
        Me.lblTenpo = New System.Windows.Forms.Label
        Me.txtTenpoTo = New System.Windows.Forms.TextBox
        Me.lblTenpofrom = New System.Windows.Forms.Label
        Me.lblTenpokara = New System.Windows.Forms.Label
        Me.lblTenpoTo = New System.Windows.Forms.Label
        Me.lblBumonTo = New System.Windows.Forms.Label
        Me.lblBumonKara = New System.Windows.Forms.Label
        Me.lblBumonFrom = New System.Windows.Forms.Label
        Me.txtBumonTo = New System.Windows.Forms.TextBox
        Me.lblBumon = New System.Windows.Forms.Label
        Me.txtBumonFrom = New System.Windows.Forms.TextBox
        Me.lblDateKara = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtDateFrom = New System.Windows.Forms.TextBox
        Me.txtDateTo = New System.Windows.Forms.TextBox
        Me.lblBunriTo = New System.Windows.Forms.Label
        Me.lblBunriKara = New System.Windows.Forms.Label
        Me.lblBunriFrom = New System.Windows.Forms.Label
        Me.txtBunriTo = New System.Windows.Forms.TextBox
        Me.lblBunri = New System.Windows.Forms.Label
        Me.txtBunriFrom = New System.Windows.Forms.TextBox
        Me.lblMonth = New System.Windows.Forms.Label
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel
        Me.txtDateTime = New System.Windows.Forms.TextBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.lblDbnriTo = New System.Windows.Forms.Label
        Me.lblDbnriKara = New System.Windows.Forms.Label
        Me.lblDbnriFrom = New System.Windows.Forms.Label
        Me.lblDbnri = New System.Windows.Forms.Label
        Me.txtDbnriTo = New System.Windows.Forms.TextBox
        Me.txtDbnriFrom = New System.Windows.Forms.TextBox
        Me.TabCon.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.MSChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.MSChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.MSChart4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.MSChart5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabCon
        '
        Me.TabCon.Controls.Add(Me.TabPage1)
        Me.TabCon.Controls.Add(Me.TabPage2)
        Me.TabCon.Controls.Add(Me.TabPage3)
        Me.TabCon.Controls.Add(Me.TabPage4)
        Me.TabCon.Controls.Add(Me.TabPage5)
        Me.TabCon.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabCon.ItemSize = New System.Drawing.Size(200, 30)
        Me.TabCon.Location = New System.Drawing.Point(0, 120)
        Me.TabCon.Name = "TabCon"
        Me.TabCon.SelectedIndex = 0
        Me.TabCon.Size = New System.Drawing.Size(1010, 500)
        Me.TabCon.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabCon.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.TextBox4)
        Me.TabPage1.Controls.Add(Me.TextBox6)
        Me.TabPage1.Controls.Add(Me.TextBox7)
        Me.TabPage1.Controls.Add(Me.TextBox8)
        Me.TabPage1.Controls.Add(Me.MSChart1)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1002, 462)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "売上数量"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextBox4.Location = New System.Drawing.Point(884, 16)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(56, 12)
        Me.TextBox4.TabIndex = 9
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "日"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Red
        Me.TextBox6.Location = New System.Drawing.Point(12, 8)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(40, 12)
        Me.TextBox6.TabIndex = 8
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = "実績"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.ForestGreen
        Me.TextBox7.Location = New System.Drawing.Point(92, 8)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(92, 12)
        Me.TextBox7.TabIndex = 7
        Me.TextBox7.TabStop = False
        Me.TextBox7.Text = "予算"
        Me.TextBox7.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox8.Location = New System.Drawing.Point(60, 8)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(76, 12)
        Me.TextBox8.TabIndex = 6
        Me.TextBox8.TabStop = False
        Me.TextBox8.Text = "前年"
        '
        'MSChart1
        '
        Me.MSChart1.DataSource = Nothing
        Me.MSChart1.Location = New System.Drawing.Point(0, 12)
        Me.MSChart1.Name = "MSChart1"
        Me.MSChart1.OcxState = CType(resources.GetObject("MSChart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart1.Size = New System.Drawing.Size(1000, 452)
        Me.MSChart1.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.TextBox17)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.MSChart2)
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1002, 462)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "売上金額"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextBox17
        '
        Me.TextBox17.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox17.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextBox17.Location = New System.Drawing.Point(884, 16)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(88, 12)
        Me.TextBox17.TabIndex = 5
        Me.TextBox17.TabStop = False
        Me.TextBox17.Text = "日(千円)"
        Me.TextBox17.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.Red
        Me.TextBox3.Location = New System.Drawing.Point(0, 8)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 12)
        Me.TextBox3.TabIndex = 4
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "実績(千円)"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.ForestGreen
        Me.TextBox2.Location = New System.Drawing.Point(164, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(92, 12)
        Me.TextBox2.TabIndex = 3
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "予算(千円)"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox1.Location = New System.Drawing.Point(96, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(76, 12)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "前年(千円)"
        '
        'MSChart2
        '
        Me.MSChart2.DataSource = Nothing
        Me.MSChart2.Location = New System.Drawing.Point(0, 12)
        Me.MSChart2.Name = "MSChart2"
        Me.MSChart2.OcxState = CType(resources.GetObject("MSChart2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart2.Size = New System.Drawing.Size(1000, 452)
        Me.MSChart2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage3.Controls.Add(Me.TextBox5)
        Me.TabPage3.Controls.Add(Me.TextBox9)
        Me.TabPage3.Controls.Add(Me.TextBox10)
        Me.TabPage3.Controls.Add(Me.TextBox11)
        Me.TabPage3.Controls.Add(Me.MSChart3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1002, 462)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "売上粗利額"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextBox5.Location = New System.Drawing.Point(900, 24)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(88, 12)
        Me.TextBox5.TabIndex = 9
        Me.TextBox5.TabStop = False
        Me.TextBox5.Text = "日(千円)"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Red
        Me.TextBox9.Location = New System.Drawing.Point(16, 16)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(88, 12)
        Me.TextBox9.TabIndex = 8
        Me.TextBox9.TabStop = False
        Me.TextBox9.Text = "実績(千円)"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.ForestGreen
        Me.TextBox10.Location = New System.Drawing.Point(180, 16)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(92, 12)
        Me.TextBox10.TabIndex = 7
        Me.TextBox10.TabStop = False
        Me.TextBox10.Text = "予算(千円)"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox11.Location = New System.Drawing.Point(112, 16)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(76, 12)
        Me.TextBox11.TabIndex = 6
        Me.TextBox11.TabStop = False
        Me.TextBox11.Text = "前年(千円)"
        '
        'MSChart3
        '
        Me.MSChart3.DataSource = Nothing
        Me.MSChart3.Location = New System.Drawing.Point(0, 12)
        Me.MSChart3.Name = "MSChart3"
        Me.MSChart3.OcxState = CType(resources.GetObject("MSChart3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart3.Size = New System.Drawing.Size(1000, 452)
        Me.MSChart3.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage4.Controls.Add(Me.TextBox12)
        Me.TabPage4.Controls.Add(Me.TextBox13)
        Me.TabPage4.Controls.Add(Me.TextBox14)
        Me.TabPage4.Controls.Add(Me.TextBox15)
        Me.TabPage4.Controls.Add(Me.MSChart4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1002, 462)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "売上粗利率"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextBox12.Location = New System.Drawing.Point(884, 16)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(56, 12)
        Me.TextBox12.TabIndex = 13
        Me.TextBox12.TabStop = False
        Me.TextBox12.Text = "日"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox13.ForeColor = System.Drawing.Color.Red
        Me.TextBox13.Location = New System.Drawing.Point(12, 8)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(40, 12)
        Me.TextBox13.TabIndex = 12
        Me.TextBox13.TabStop = False
        Me.TextBox13.Text = "実績"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox14
        '
        Me.TextBox14.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox14.ForeColor = System.Drawing.Color.ForestGreen
        Me.TextBox14.Location = New System.Drawing.Point(92, 8)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(92, 12)
        Me.TextBox14.TabIndex = 11
        Me.TextBox14.TabStop = False
        Me.TextBox14.Text = "予算"
        Me.TextBox14.Visible = False
        '
        'TextBox15
        '
        Me.TextBox15.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox15.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox15.Location = New System.Drawing.Point(60, 8)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(76, 12)
        Me.TextBox15.TabIndex = 10
        Me.TextBox15.TabStop = False
        Me.TextBox15.Text = "前年"
        '
        'MSChart4
        '
        Me.MSChart4.DataSource = Nothing
        Me.MSChart4.Location = New System.Drawing.Point(0, 12)
        Me.MSChart4.Name = "MSChart4"
        Me.MSChart4.OcxState = CType(resources.GetObject("MSChart4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart4.Size = New System.Drawing.Size(1000, 452)
        Me.MSChart4.TabIndex = 3
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPage5.Controls.Add(Me.TextBox16)
        Me.TabPage5.Controls.Add(Me.TextBox18)
        Me.TabPage5.Controls.Add(Me.TextBox19)
        Me.TabPage5.Controls.Add(Me.TextBox20)
        Me.TabPage5.Controls.Add(Me.MSChart5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1002, 462)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "仕入金額"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TextBox16
        '
        Me.TextBox16.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox16.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextBox16.Location = New System.Drawing.Point(888, 16)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(88, 12)
        Me.TextBox16.TabIndex = 9
        Me.TextBox16.TabStop = False
        Me.TextBox16.Text = "日(千円)"
        Me.TextBox16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox18
        '
        Me.TextBox18.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox18.ForeColor = System.Drawing.Color.Red
        Me.TextBox18.Location = New System.Drawing.Point(4, 8)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(88, 12)
        Me.TextBox18.TabIndex = 8
        Me.TextBox18.TabStop = False
        Me.TextBox18.Text = "実績(千円)"
        Me.TextBox18.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox19
        '
        Me.TextBox19.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox19.ForeColor = System.Drawing.Color.ForestGreen
        Me.TextBox19.Location = New System.Drawing.Point(168, 8)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(92, 12)
        Me.TextBox19.TabIndex = 7
        Me.TextBox19.TabStop = False
        Me.TextBox19.Text = "予算(千円)"
        '
        'TextBox20
        '
        Me.TextBox20.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox20.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBox20.Location = New System.Drawing.Point(100, 8)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(76, 12)
        Me.TextBox20.TabIndex = 6
        Me.TextBox20.TabStop = False
        Me.TextBox20.Text = "前年(千円)"
        '
        'MSChart5
        '
        Me.MSChart5.DataSource = Nothing
        Me.MSChart5.Location = New System.Drawing.Point(0, 12)
        Me.MSChart5.Name = "MSChart5"
        Me.MSChart5.OcxState = CType(resources.GetObject("MSChart5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart5.Size = New System.Drawing.Size(1000, 452)
        Me.MSChart5.TabIndex = 4
        '
        'txtTenpofrom
        '
        Me.txtTenpofrom.Location = New System.Drawing.Point(102, 56)
        Me.txtTenpofrom.Name = "txtTenpofrom"
        Me.txtTenpofrom.ReadOnly = True
        Me.txtTenpofrom.Size = New System.Drawing.Size(42, 19)
        Me.txtTenpofrom.TabIndex = 4
        Me.txtTenpofrom.TabStop = False
        Me.txtTenpofrom.Text = "99999"
        Me.txtTenpofrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpo
        '
        Me.lblTenpo.Location = New System.Drawing.Point(36, 56)
        Me.lblTenpo.Name = "lblTenpo"
        Me.lblTenpo.Size = New System.Drawing.Size(64, 19)
        Me.lblTenpo.TabIndex = 5
        Me.lblTenpo.Text = "Label1"
        Me.lblTenpo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenpoTo
        '
        Me.txtTenpoTo.Location = New System.Drawing.Point(322, 56)
        Me.txtTenpoTo.Name = "txtTenpoTo"
        Me.txtTenpoTo.ReadOnly = True
        Me.txtTenpoTo.Size = New System.Drawing.Size(42, 19)
        Me.txtTenpoTo.TabIndex = 6
        Me.txtTenpoTo.TabStop = False
        Me.txtTenpoTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpofrom
        '
        Me.lblTenpofrom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblTenpofrom.Location = New System.Drawing.Point(146, 56)
        Me.lblTenpofrom.Name = "lblTenpofrom"
        Me.lblTenpofrom.Size = New System.Drawing.Size(146, 19)
        Me.lblTenpofrom.TabIndex = 7
        Me.lblTenpofrom.Text = "Label2"
        Me.lblTenpofrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpokara
        '
        Me.lblTenpokara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenpokara.Location = New System.Drawing.Point(294, 56)
        Me.lblTenpokara.Name = "lblTenpokara"
        Me.lblTenpokara.Size = New System.Drawing.Size(28, 19)
        Me.lblTenpokara.TabIndex = 8
        Me.lblTenpokara.Text = "～"
        Me.lblTenpokara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTenpoTo
        '
        Me.lblTenpoTo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblTenpoTo.Location = New System.Drawing.Point(364, 56)
        Me.lblTenpoTo.Name = "lblTenpoTo"
        Me.lblTenpoTo.Size = New System.Drawing.Size(146, 19)
        Me.lblTenpoTo.TabIndex = 9
        Me.lblTenpoTo.Text = "Label4"
        Me.lblTenpoTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBumonTo
        '
        Me.lblBumonTo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblBumonTo.Location = New System.Drawing.Point(856, 96)
        Me.lblBumonTo.Name = "lblBumonTo"
        Me.lblBumonTo.Size = New System.Drawing.Size(146, 19)
        Me.lblBumonTo.TabIndex = 15
        Me.lblBumonTo.Text = "Label4"
        Me.lblBumonTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBumonKara
        '
        Me.lblBumonKara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblBumonKara.Location = New System.Drawing.Point(786, 96)
        Me.lblBumonKara.Name = "lblBumonKara"
        Me.lblBumonKara.Size = New System.Drawing.Size(28, 19)
        Me.lblBumonKara.TabIndex = 14
        Me.lblBumonKara.Text = "～"
        Me.lblBumonKara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBumonFrom
        '
        Me.lblBumonFrom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblBumonFrom.Location = New System.Drawing.Point(636, 96)
        Me.lblBumonFrom.Name = "lblBumonFrom"
        Me.lblBumonFrom.Size = New System.Drawing.Size(146, 19)
        Me.lblBumonFrom.TabIndex = 13
        Me.lblBumonFrom.Text = "Label2"
        Me.lblBumonFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBumonTo
        '
        Me.txtBumonTo.Location = New System.Drawing.Point(814, 96)
        Me.txtBumonTo.Name = "txtBumonTo"
        Me.txtBumonTo.ReadOnly = True
        Me.txtBumonTo.Size = New System.Drawing.Size(42, 19)
        Me.txtBumonTo.TabIndex = 12
        Me.txtBumonTo.TabStop = False
        Me.txtBumonTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBumon
        '
        Me.lblBumon.Location = New System.Drawing.Point(528, 96)
        Me.lblBumon.Name = "lblBumon"
        Me.lblBumon.Size = New System.Drawing.Size(64, 19)
        Me.lblBumon.TabIndex = 11
        Me.lblBumon.Text = "Label1"
        Me.lblBumon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBumonFrom
        '
        Me.txtBumonFrom.Location = New System.Drawing.Point(592, 96)
        Me.txtBumonFrom.Name = "txtBumonFrom"
        Me.txtBumonFrom.ReadOnly = True
        Me.txtBumonFrom.Size = New System.Drawing.Size(42, 19)
        Me.txtBumonFrom.TabIndex = 10
        Me.txtBumonFrom.TabStop = False
        Me.txtBumonFrom.Text = "99999"
        Me.txtBumonFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDateKara
        '
        Me.lblDateKara.Location = New System.Drawing.Point(186, 96)
        Me.lblDateKara.Name = "lblDateKara"
        Me.lblDateKara.Size = New System.Drawing.Size(28, 19)
        Me.lblDateKara.TabIndex = 20
        Me.lblDateKara.Text = "～"
        Me.lblDateKara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.Location = New System.Drawing.Point(14, 96)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(86, 19)
        Me.lblDate.TabIndex = 17
        Me.lblDate.Text = "Label1"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDateFrom
        '
        Me.txtDateFrom.Location = New System.Drawing.Point(102, 96)
        Me.txtDateFrom.Name = "txtDateFrom"
        Me.txtDateFrom.ReadOnly = True
        Me.txtDateFrom.Size = New System.Drawing.Size(80, 19)
        Me.txtDateFrom.TabIndex = 16
        Me.txtDateFrom.TabStop = False
        Me.txtDateFrom.Text = "9999/99/99"
        Me.txtDateFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDateTo
        '
        Me.txtDateTo.Location = New System.Drawing.Point(214, 96)
        Me.txtDateTo.Name = "txtDateTo"
        Me.txtDateTo.ReadOnly = True
        Me.txtDateTo.Size = New System.Drawing.Size(80, 19)
        Me.txtDateTo.TabIndex = 18
        Me.txtDateTo.TabStop = False
        Me.txtDateTo.Text = "9999/99/99"
        Me.txtDateTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBunriTo
        '
        Me.lblBunriTo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblBunriTo.Location = New System.Drawing.Point(856, 76)
        Me.lblBunriTo.Name = "lblBunriTo"
        Me.lblBunriTo.Size = New System.Drawing.Size(146, 19)
        Me.lblBunriTo.TabIndex = 26
        Me.lblBunriTo.Text = "Label4"
        Me.lblBunriTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBunriKara
        '
        Me.lblBunriKara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblBunriKara.Location = New System.Drawing.Point(786, 76)
        Me.lblBunriKara.Name = "lblBunriKara"
        Me.lblBunriKara.Size = New System.Drawing.Size(28, 19)
        Me.lblBunriKara.TabIndex = 25
        Me.lblBunriKara.Text = "～"
        Me.lblBunriKara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBunriFrom
        '
        Me.lblBunriFrom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblBunriFrom.Location = New System.Drawing.Point(636, 76)
        Me.lblBunriFrom.Name = "lblBunriFrom"
        Me.lblBunriFrom.Size = New System.Drawing.Size(146, 19)
        Me.lblBunriFrom.TabIndex = 24
        Me.lblBunriFrom.Text = "Label2"
        Me.lblBunriFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBunriTo
        '
        Me.txtBunriTo.Location = New System.Drawing.Point(814, 76)
        Me.txtBunriTo.Name = "txtBunriTo"
        Me.txtBunriTo.ReadOnly = True
        Me.txtBunriTo.Size = New System.Drawing.Size(42, 19)
        Me.txtBunriTo.TabIndex = 23
        Me.txtBunriTo.TabStop = False
        Me.txtBunriTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBunri
        '
        Me.lblBunri.Location = New System.Drawing.Point(528, 76)
        Me.lblBunri.Name = "lblBunri"
        Me.lblBunri.Size = New System.Drawing.Size(64, 19)
        Me.lblBunri.TabIndex = 22
        Me.lblBunri.Text = "Label1"
        Me.lblBunri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBunriFrom
        '
        Me.txtBunriFrom.Location = New System.Drawing.Point(592, 76)
        Me.txtBunriFrom.Name = "txtBunriFrom"
        Me.txtBunriFrom.ReadOnly = True
        Me.txtBunriFrom.Size = New System.Drawing.Size(42, 19)
        Me.txtBunriFrom.TabIndex = 21
        Me.txtBunriFrom.TabStop = False
        Me.txtBunriFrom.Text = "99999"
        Me.txtBunriFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(10, 76)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(90, 19)
        Me.lblMonth.TabIndex = 28
        Me.lblMonth.Text = "対象期間"
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTitle
        '
        Me.txtTitle.BackColor = System.Drawing.Color.Blue
        Me.txtTitle.Font = New System.Drawing.Font("Impact", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitle.ForeColor = System.Drawing.Color.White
        Me.txtTitle.Location = New System.Drawing.Point(248, 2)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(536, 53)
        Me.txtTitle.TabIndex = 29
        Me.txtTitle.TabStop = False
        Me.txtTitle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 620)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 92)
        Me.CntFP.TabIndex = 30
        '
        'txtDateTime
        '
        Me.txtDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtDateTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDateTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDateTime.ForeColor = System.Drawing.Color.SeaGreen
        Me.txtDateTime.Location = New System.Drawing.Point(800, 4)
        Me.txtDateTime.Name = "txtDateTime"
        Me.txtDateTime.Size = New System.Drawing.Size(204, 15)
        Me.txtDateTime.TabIndex = 31
        Me.txtDateTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.txtMonth)
        Me.Panel1.Controls.Add(Me.lblDbnriTo)
        Me.Panel1.Controls.Add(Me.lblDbnriKara)
        Me.Panel1.Controls.Add(Me.lblDbnriFrom)
        Me.Panel1.Controls.Add(Me.lblDbnri)
        Me.Panel1.Controls.Add(Me.txtDbnriTo)
        Me.Panel1.Controls.Add(Me.txtDbnriFrom)
        Me.Panel1.Controls.Add(Me.txtDateTime)
        Me.Panel1.Controls.Add(Me.txtTitle)
        Me.Panel1.Controls.Add(Me.lblMonth)
        Me.Panel1.Controls.Add(Me.lblBumonTo)
        Me.Panel1.Controls.Add(Me.lblBumonKara)
        Me.Panel1.Controls.Add(Me.lblBunriTo)
        Me.Panel1.Controls.Add(Me.lblBumonFrom)
        Me.Panel1.Controls.Add(Me.lblBunriKara)
        Me.Panel1.Controls.Add(Me.txtBumonTo)
        Me.Panel1.Controls.Add(Me.txtBumonFrom)
        Me.Panel1.Controls.Add(Me.lblBunriFrom)
        Me.Panel1.Controls.Add(Me.lblBunri)
        Me.Panel1.Controls.Add(Me.txtBunriTo)
        Me.Panel1.Controls.Add(Me.txtDateTo)
        Me.Panel1.Controls.Add(Me.txtBunriFrom)
        Me.Panel1.Controls.Add(Me.lblDateKara)
        Me.Panel1.Controls.Add(Me.lblDate)
        Me.Panel1.Controls.Add(Me.txtDateFrom)
        Me.Panel1.Controls.Add(Me.lblBumon)
        Me.Panel1.Controls.Add(Me.lblTenpo)
        Me.Panel1.Controls.Add(Me.lblTenpoTo)
        Me.Panel1.Controls.Add(Me.txtTenpofrom)
        Me.Panel1.Controls.Add(Me.txtTenpoTo)
        Me.Panel1.Controls.Add(Me.lblTenpokara)
        Me.Panel1.Controls.Add(Me.lblTenpofrom)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1012, 144)
        Me.Panel1.TabIndex = 32
        '
        'txtMonth
        '
        Me.txtMonth.Location = New System.Drawing.Point(102, 76)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.ReadOnly = True
        Me.txtMonth.Size = New System.Drawing.Size(80, 19)
        Me.txtMonth.TabIndex = 38
        Me.txtMonth.TabStop = False
        Me.txtMonth.Text = "9999/99/99"
        Me.txtMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDbnriTo
        '
        Me.lblDbnriTo.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblDbnriTo.Location = New System.Drawing.Point(856, 56)
        Me.lblDbnriTo.Name = "lblDbnriTo"
        Me.lblDbnriTo.Size = New System.Drawing.Size(146, 19)
        Me.lblDbnriTo.TabIndex = 37
        Me.lblDbnriTo.Text = "Label4"
        Me.lblDbnriTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDbnriKara
        '
        Me.lblDbnriKara.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDbnriKara.Location = New System.Drawing.Point(786, 56)
        Me.lblDbnriKara.Name = "lblDbnriKara"
        Me.lblDbnriKara.Size = New System.Drawing.Size(28, 19)
        Me.lblDbnriKara.TabIndex = 36
        Me.lblDbnriKara.Text = "～"
        Me.lblDbnriKara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDbnriFrom
        '
        Me.lblDbnriFrom.BackColor = System.Drawing.Color.PaleTurquoise
        Me.lblDbnriFrom.Location = New System.Drawing.Point(636, 56)
        Me.lblDbnriFrom.Name = "lblDbnriFrom"
        Me.lblDbnriFrom.Size = New System.Drawing.Size(146, 19)
        Me.lblDbnriFrom.TabIndex = 35
        Me.lblDbnriFrom.Text = "Label2"
        Me.lblDbnriFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDbnri
        '
        Me.lblDbnri.Location = New System.Drawing.Point(528, 56)
        Me.lblDbnri.Name = "lblDbnri"
        Me.lblDbnri.Size = New System.Drawing.Size(64, 19)
        Me.lblDbnri.TabIndex = 33
        Me.lblDbnri.Text = "Label1"
        Me.lblDbnri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDbnriTo
        '
        Me.txtDbnriTo.Location = New System.Drawing.Point(814, 56)
        Me.txtDbnriTo.Name = "txtDbnriTo"
        Me.txtDbnriTo.ReadOnly = True
        Me.txtDbnriTo.Size = New System.Drawing.Size(42, 19)
        Me.txtDbnriTo.TabIndex = 34
        Me.txtDbnriTo.TabStop = False
        Me.txtDbnriTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDbnriFrom
        '
        Me.txtDbnriFrom.Location = New System.Drawing.Point(592, 56)
        Me.txtDbnriFrom.Name = "txtDbnriFrom"
        Me.txtDbnriFrom.ReadOnly = True
        Me.txtDbnriFrom.Size = New System.Drawing.Size(42, 19)
        Me.txtDbnriFrom.TabIndex = 32
        Me.txtDbnriFrom.TabStop = False
        Me.txtDbnriFrom.Text = "99999"
        Me.txtDbnriFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmMT2626_グラフ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 709)
        Me.ControlBox = False
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.TabCon)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "FrmMT2626_グラフ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMT2626_グラフ"
        Me.TabCon.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.MSChart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.MSChart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.MSChart4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.MSChart5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents TabCon As System.Windows.Forms.TabControl
    Friend WithEvents txtTenpofrom As System.Windows.Forms.TextBox
    Friend WithEvents lblTenpo As System.Windows.Forms.Label
    Friend WithEvents txtTenpoTo As System.Windows.Forms.TextBox
    Friend WithEvents lblTenpofrom As System.Windows.Forms.Label
    Friend WithEvents lblTenpokara As System.Windows.Forms.Label
    Friend WithEvents lblTenpoTo As System.Windows.Forms.Label
    Friend WithEvents txtDateTo As System.Windows.Forms.TextBox
    Friend WithEvents lblDateKara As System.Windows.Forms.Label
    Friend WithEvents lblBumonTo As System.Windows.Forms.Label
    Friend WithEvents lblBumonKara As System.Windows.Forms.Label
    Friend WithEvents lblBumonFrom As System.Windows.Forms.Label
    Friend WithEvents txtBumonTo As System.Windows.Forms.TextBox
    Friend WithEvents lblBumon As System.Windows.Forms.Label
    Friend WithEvents txtBumonFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDateFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblBunriTo As System.Windows.Forms.Label
    Friend WithEvents lblBunriKara As System.Windows.Forms.Label
    Friend WithEvents lblBunriFrom As System.Windows.Forms.Label
    Friend WithEvents txtBunriTo As System.Windows.Forms.TextBox
    Friend WithEvents lblBunri As System.Windows.Forms.Label
    Friend WithEvents txtBunriFrom As System.Windows.Forms.TextBox
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents txtDateTime As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDbnriTo As System.Windows.Forms.Label
    Friend WithEvents lblDbnriKara As System.Windows.Forms.Label
    Friend WithEvents lblDbnriFrom As System.Windows.Forms.Label
    Friend WithEvents lblDbnri As System.Windows.Forms.Label
    Friend WithEvents txtDbnriTo As System.Windows.Forms.TextBox
    Friend WithEvents txtDbnriFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Private WithEvents MSChart1 As AxMSChart20Lib.AxMSChart
    Private WithEvents MSChart2 As AxMSChart20Lib.AxMSChart
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Private WithEvents MSChart3 As AxMSChart20Lib.AxMSChart
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Private WithEvents MSChart4 As AxMSChart20Lib.AxMSChart
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Private WithEvents MSChart5 As AxMSChart20Lib.AxMSChart
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox

End Class
