Partial Class Form_pos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label_Date = New System.Windows.Forms.Label()
        Me.Label_time = New System.Windows.Forms.Label()
        Me.TextBox_Date = New System.Windows.Forms.TextBox()
        Me.TextBox_time = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label_ur_name = New System.Windows.Forms.Label()
        Me.TextBox_ur_name = New System.Windows.Forms.TextBox()
        Me.Label_input = New System.Windows.Forms.Label()
        Me.TextBox_input = New System.Windows.Forms.TextBox()
        Me.ListView_buy = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_pay = New System.Windows.Forms.Panel()
        Me.Label_paymoney_val = New System.Windows.Forms.Label()
        Me.Label_Odiscount_val = New System.Windows.Forms.Label()
        Me.Label_Sdiscount_val = New System.Windows.Forms.Label()
        Me.Label_Smoney_val = New System.Windows.Forms.Label()
        Me.Label_paymoney_til = New System.Windows.Forms.Label()
        Me.Label_Odiscount_til = New System.Windows.Forms.Label()
        Me.Label_Sdiscount_til = New System.Windows.Forms.Label()
        Me.Label_Smoney_til = New System.Windows.Forms.Label()
        Me.Panel_main_kb = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_gc = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_gc_up = New System.Windows.Forms.Button()
        Me.Button_gc_np = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_gs = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_gs_top = New System.Windows.Forms.Button()
        Me.Button_gs_up = New System.Windows.Forms.Button()
        Me.Button_gs_np = New System.Windows.Forms.Button()
        Me.Button_gs_end = New System.Windows.Forms.Button()
        Me.Label_gc_title = New System.Windows.Forms.Label()
        Me.TextBox_UNO = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_invoice_sn = New System.Windows.Forms.TextBox()
        Me.TextBox_ct_name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_print_arnk = New System.Windows.Forms.Label()
        Me.TextBox_print_rank = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel_pay.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_Date
        '
        Me.Label_Date.AutoSize = True
        Me.Label_Date.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Date.Location = New System.Drawing.Point(25, 9)
        Me.Label_Date.Name = "Label_Date"
        Me.Label_Date.Size = New System.Drawing.Size(40, 16)
        Me.Label_Date.TabIndex = 1
        Me.Label_Date.Text = "日期"
        '
        'Label_time
        '
        Me.Label_time.AutoSize = True
        Me.Label_time.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_time.Location = New System.Drawing.Point(221, 9)
        Me.Label_time.Name = "Label_time"
        Me.Label_time.Size = New System.Drawing.Size(40, 16)
        Me.Label_time.TabIndex = 2
        Me.Label_time.Text = "時間"
        '
        'TextBox_Date
        '
        Me.TextBox_Date.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_Date.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_Date.Location = New System.Drawing.Point(71, 6)
        Me.TextBox_Date.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_Date.Name = "TextBox_Date"
        Me.TextBox_Date.ReadOnly = True
        Me.TextBox_Date.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_Date.TabIndex = 3
        '
        'TextBox_time
        '
        Me.TextBox_time.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_time.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_time.Location = New System.Drawing.Point(265, 6)
        Me.TextBox_time.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_time.Name = "TextBox_time"
        Me.TextBox_time.ReadOnly = True
        Me.TextBox_time.Size = New System.Drawing.Size(56, 23)
        Me.TextBox_time.TabIndex = 4
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label_ur_name
        '
        Me.Label_ur_name.AutoSize = True
        Me.Label_ur_name.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_ur_name.Location = New System.Drawing.Point(405, 9)
        Me.Label_ur_name.Name = "Label_ur_name"
        Me.Label_ur_name.Size = New System.Drawing.Size(40, 16)
        Me.Label_ur_name.TabIndex = 5
        Me.Label_ur_name.Text = "收銀"
        '
        'TextBox_ur_name
        '
        Me.TextBox_ur_name.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_ur_name.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_ur_name.Location = New System.Drawing.Point(451, 6)
        Me.TextBox_ur_name.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_ur_name.Name = "TextBox_ur_name"
        Me.TextBox_ur_name.ReadOnly = True
        Me.TextBox_ur_name.Size = New System.Drawing.Size(75, 23)
        Me.TextBox_ur_name.TabIndex = 6
        '
        'Label_input
        '
        Me.Label_input.AutoSize = True
        Me.Label_input.Location = New System.Drawing.Point(20, 95)
        Me.Label_input.Name = "Label_input"
        Me.Label_input.Size = New System.Drawing.Size(52, 21)
        Me.Label_input.TabIndex = 7
        Me.Label_input.Text = "輸入"
        '
        'TextBox_input
        '
        Me.TextBox_input.Location = New System.Drawing.Point(71, 92)
        Me.TextBox_input.Name = "TextBox_input"
        Me.TextBox_input.Size = New System.Drawing.Size(480, 33)
        Me.TextBox_input.TabIndex = 8
        '
        'ListView_buy
        '
        Me.ListView_buy.BackColor = System.Drawing.Color.White
        Me.ListView_buy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_buy.Location = New System.Drawing.Point(16, 163)
        Me.ListView_buy.Name = "ListView_buy"
        Me.ListView_buy.Size = New System.Drawing.Size(534, 348)
        Me.ListView_buy.TabIndex = 10
        Me.ListView_buy.UseCompatibleStateImageBehavior = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 21)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "項"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 21)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "商品名稱"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 21)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "數量"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(389, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 21)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "單價"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(472, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 21)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "金額"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(17, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(533, 29)
        Me.Panel1.TabIndex = 17
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.Location = New System.Drawing.Point(166, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "test Button"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Panel_pay
        '
        Me.Panel_pay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_pay.Controls.Add(Me.Label_paymoney_val)
        Me.Panel_pay.Controls.Add(Me.Label_Odiscount_val)
        Me.Panel_pay.Controls.Add(Me.Label_Sdiscount_val)
        Me.Panel_pay.Controls.Add(Me.Label_Smoney_val)
        Me.Panel_pay.Controls.Add(Me.Label_paymoney_til)
        Me.Panel_pay.Controls.Add(Me.Label_Odiscount_til)
        Me.Panel_pay.Controls.Add(Me.Label_Sdiscount_til)
        Me.Panel_pay.Controls.Add(Me.Label_Smoney_til)
        Me.Panel_pay.Location = New System.Drawing.Point(16, 539)
        Me.Panel_pay.Name = "Panel_pay"
        Me.Panel_pay.Size = New System.Drawing.Size(534, 40)
        Me.Panel_pay.TabIndex = 18
        '
        'Label_paymoney_val
        '
        Me.Label_paymoney_val.AutoSize = True
        Me.Label_paymoney_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_paymoney_val.Location = New System.Drawing.Point(453, 7)
        Me.Label_paymoney_val.Name = "Label_paymoney_val"
        Me.Label_paymoney_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_paymoney_val.TabIndex = 7
        Me.Label_paymoney_val.Text = "0"
        '
        'Label_Odiscount_val
        '
        Me.Label_Odiscount_val.AutoSize = True
        Me.Label_Odiscount_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Odiscount_val.Location = New System.Drawing.Point(332, 6)
        Me.Label_Odiscount_val.Name = "Label_Odiscount_val"
        Me.Label_Odiscount_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Odiscount_val.TabIndex = 6
        Me.Label_Odiscount_val.Text = "0"
        '
        'Label_Sdiscount_val
        '
        Me.Label_Sdiscount_val.AutoSize = True
        Me.Label_Sdiscount_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Sdiscount_val.Location = New System.Drawing.Point(203, 6)
        Me.Label_Sdiscount_val.Name = "Label_Sdiscount_val"
        Me.Label_Sdiscount_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Sdiscount_val.TabIndex = 5
        Me.Label_Sdiscount_val.Text = "0"
        '
        'Label_Smoney_val
        '
        Me.Label_Smoney_val.AutoSize = True
        Me.Label_Smoney_val.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Smoney_val.Location = New System.Drawing.Point(58, 7)
        Me.Label_Smoney_val.Name = "Label_Smoney_val"
        Me.Label_Smoney_val.Size = New System.Drawing.Size(21, 24)
        Me.Label_Smoney_val.TabIndex = 4
        Me.Label_Smoney_val.Text = "0"
        '
        'Label_paymoney_til
        '
        Me.Label_paymoney_til.AutoSize = True
        Me.Label_paymoney_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_paymoney_til.Location = New System.Drawing.Point(389, 7)
        Me.Label_paymoney_til.Name = "Label_paymoney_til"
        Me.Label_paymoney_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_paymoney_til.TabIndex = 3
        Me.Label_paymoney_til.Text = "應收"
        '
        'Label_Odiscount_til
        '
        Me.Label_Odiscount_til.AutoSize = True
        Me.Label_Odiscount_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Odiscount_til.Location = New System.Drawing.Point(268, 6)
        Me.Label_Odiscount_til.Name = "Label_Odiscount_til"
        Me.Label_Odiscount_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Odiscount_til.TabIndex = 2
        Me.Label_Odiscount_til.Text = "折扣"
        '
        'Label_Sdiscount_til
        '
        Me.Label_Sdiscount_til.AutoSize = True
        Me.Label_Sdiscount_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Sdiscount_til.Location = New System.Drawing.Point(139, 6)
        Me.Label_Sdiscount_til.Name = "Label_Sdiscount_til"
        Me.Label_Sdiscount_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Sdiscount_til.TabIndex = 1
        Me.Label_Sdiscount_til.Text = "折讓"
        '
        'Label_Smoney_til
        '
        Me.Label_Smoney_til.AutoSize = True
        Me.Label_Smoney_til.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_Smoney_til.Location = New System.Drawing.Point(3, 6)
        Me.Label_Smoney_til.Name = "Label_Smoney_til"
        Me.Label_Smoney_til.Size = New System.Drawing.Size(58, 24)
        Me.Label_Smoney_til.TabIndex = 0
        Me.Label_Smoney_til.Text = "小計"
        '
        'Panel_main_kb
        '
        Me.Panel_main_kb.Location = New System.Drawing.Point(17, 585)
        Me.Panel_main_kb.Name = "Panel_main_kb"
        Me.Panel_main_kb.Size = New System.Drawing.Size(153, 143)
        Me.Panel_main_kb.TabIndex = 19
        '
        'TableLayoutPanel_gc
        '
        Me.TableLayoutPanel_gc.ColumnCount = 1
        Me.TableLayoutPanel_gc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_gc.Location = New System.Drawing.Point(557, 12)
        Me.TableLayoutPanel_gc.Name = "TableLayoutPanel_gc"
        Me.TableLayoutPanel_gc.RowCount = 1
        Me.TableLayoutPanel_gc.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_gc.Size = New System.Drawing.Size(285, 197)
        Me.TableLayoutPanel_gc.TabIndex = 20
        '
        'Button_gc_up
        '
        Me.Button_gc_up.Location = New System.Drawing.Point(980, 12)
        Me.Button_gc_up.Name = "Button_gc_up"
        Me.Button_gc_up.Size = New System.Drawing.Size(38, 65)
        Me.Button_gc_up.TabIndex = 21
        Me.Button_gc_up.Text = "Button1"
        Me.Button_gc_up.UseVisualStyleBackColor = True
        '
        'Button_gc_np
        '
        Me.Button_gc_np.Location = New System.Drawing.Point(980, 111)
        Me.Button_gc_np.Name = "Button_gc_np"
        Me.Button_gc_np.Size = New System.Drawing.Size(38, 65)
        Me.Button_gc_np.TabIndex = 22
        Me.Button_gc_np.Text = "Button1"
        Me.Button_gc_np.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_gs
        '
        Me.TableLayoutPanel_gs.ColumnCount = 1
        Me.TableLayoutPanel_gs.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_gs.Location = New System.Drawing.Point(556, 246)
        Me.TableLayoutPanel_gs.Name = "TableLayoutPanel_gs"
        Me.TableLayoutPanel_gs.RowCount = 1
        Me.TableLayoutPanel_gs.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_gs.Size = New System.Drawing.Size(373, 363)
        Me.TableLayoutPanel_gs.TabIndex = 23
        '
        'Button_gs_top
        '
        Me.Button_gs_top.Location = New System.Drawing.Point(980, 246)
        Me.Button_gs_top.Name = "Button_gs_top"
        Me.Button_gs_top.Size = New System.Drawing.Size(38, 76)
        Me.Button_gs_top.TabIndex = 24
        Me.Button_gs_top.Text = "Button1"
        Me.Button_gs_top.UseVisualStyleBackColor = True
        '
        'Button_gs_up
        '
        Me.Button_gs_up.Location = New System.Drawing.Point(980, 341)
        Me.Button_gs_up.Name = "Button_gs_up"
        Me.Button_gs_up.Size = New System.Drawing.Size(38, 81)
        Me.Button_gs_up.TabIndex = 25
        Me.Button_gs_up.Text = "Button2"
        Me.Button_gs_up.UseVisualStyleBackColor = True
        '
        'Button_gs_np
        '
        Me.Button_gs_np.Location = New System.Drawing.Point(980, 449)
        Me.Button_gs_np.Name = "Button_gs_np"
        Me.Button_gs_np.Size = New System.Drawing.Size(38, 95)
        Me.Button_gs_np.TabIndex = 25
        Me.Button_gs_np.Text = "Button3"
        Me.Button_gs_np.UseVisualStyleBackColor = True
        '
        'Button_gs_end
        '
        Me.Button_gs_end.Location = New System.Drawing.Point(980, 572)
        Me.Button_gs_end.Name = "Button_gs_end"
        Me.Button_gs_end.Size = New System.Drawing.Size(38, 95)
        Me.Button_gs_end.TabIndex = 25
        Me.Button_gs_end.Text = "Button4"
        Me.Button_gs_end.UseVisualStyleBackColor = True
        '
        'Label_gc_title
        '
        Me.Label_gc_title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_gc_title.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_gc_title.Location = New System.Drawing.Point(557, 216)
        Me.Label_gc_title.Name = "Label_gc_title"
        Me.Label_gc_title.Size = New System.Drawing.Size(275, 27)
        Me.Label_gc_title.TabIndex = 26
        Me.Label_gc_title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox_UNO
        '
        Me.TextBox_UNO.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_UNO.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_UNO.Location = New System.Drawing.Point(450, 35)
        Me.TextBox_UNO.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_UNO.Name = "TextBox_UNO"
        Me.TextBox_UNO.ReadOnly = True
        Me.TextBox_UNO.Size = New System.Drawing.Size(76, 23)
        Me.TextBox_UNO.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(405, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "統編"
        '
        'TextBox_invoice_sn
        '
        Me.TextBox_invoice_sn.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_invoice_sn.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_invoice_sn.Location = New System.Drawing.Point(265, 35)
        Me.TextBox_invoice_sn.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_invoice_sn.Name = "TextBox_invoice_sn"
        Me.TextBox_invoice_sn.ReadOnly = True
        Me.TextBox_invoice_sn.Size = New System.Drawing.Size(78, 23)
        Me.TextBox_invoice_sn.TabIndex = 30
        '
        'TextBox_ct_name
        '
        Me.TextBox_ct_name.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_ct_name.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_ct_name.Location = New System.Drawing.Point(71, 35)
        Me.TextBox_ct_name.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_ct_name.Name = "TextBox_ct_name"
        Me.TextBox_ct_name.ReadOnly = True
        Me.TextBox_ct_name.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_ct_name.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(221, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "發票"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "客戶"
        '
        'Label_print_arnk
        '
        Me.Label_print_arnk.AutoSize = True
        Me.Label_print_arnk.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label_print_arnk.Location = New System.Drawing.Point(25, 64)
        Me.Label_print_arnk.Name = "Label_print_arnk"
        Me.Label_print_arnk.Size = New System.Drawing.Size(40, 16)
        Me.Label_print_arnk.TabIndex = 33
        Me.Label_print_arnk.Text = "總序"
        '
        'TextBox_print_rank
        '
        Me.TextBox_print_rank.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox_print_rank.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox_print_rank.Location = New System.Drawing.Point(71, 64)
        Me.TextBox_print_rank.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox_print_rank.Name = "TextBox_print_rank"
        Me.TextBox_print_rank.ReadOnly = True
        Me.TextBox_print_rank.Size = New System.Drawing.Size(53, 23)
        Me.TextBox_print_rank.TabIndex = 34
        '
        'Form_pos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1020, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox_print_rank)
        Me.Controls.Add(Me.Label_print_arnk)
        Me.Controls.Add(Me.TextBox_UNO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_invoice_sn)
        Me.Controls.Add(Me.TextBox_ct_name)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label_gc_title)
        Me.Controls.Add(Me.Button_gs_end)
        Me.Controls.Add(Me.Button_gs_np)
        Me.Controls.Add(Me.Button_gs_up)
        Me.Controls.Add(Me.Button_gs_top)
        Me.Controls.Add(Me.TableLayoutPanel_gs)
        Me.Controls.Add(Me.Button_gc_np)
        Me.Controls.Add(Me.Button_gc_up)
        Me.Controls.Add(Me.TableLayoutPanel_gc)
        Me.Controls.Add(Me.Panel_main_kb)
        Me.Controls.Add(Me.Panel_pay)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListView_buy)
        Me.Controls.Add(Me.TextBox_input)
        Me.Controls.Add(Me.Label_input)
        Me.Controls.Add(Me.TextBox_ur_name)
        Me.Controls.Add(Me.Label_ur_name)
        Me.Controls.Add(Me.TextBox_time)
        Me.Controls.Add(Me.TextBox_Date)
        Me.Controls.Add(Me.Label_time)
        Me.Controls.Add(Me.Label_Date)
        Me.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.Name = "Form_pos"
        Me.ShowInTaskbar = False
        Me.Text = "Form_pos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_pay.ResumeLayout(False)
        Me.Panel_pay.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
