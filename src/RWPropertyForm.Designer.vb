<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RWPropertyForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RWPropertyForm))
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.NumTab1 = New System.Windows.Forms.TabPage
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkC01ShowContextMenu = New System.Windows.Forms.CheckBox
        Me.chkC01HighlightText = New System.Windows.Forms.CheckBox
        Me.cboC01ClipMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumTab2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtC01DisplayFormat = New System.Windows.Forms.TextBox
        Me.txtC01CustomFormat = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.NumTab3 = New System.Windows.Forms.TabPage
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtC01Value = New System.Windows.Forms.TextBox
        Me.txtC01MaxValue = New System.Windows.Forms.TextBox
        Me.txtC01MinValue = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumTab4 = New System.Windows.Forms.TabPage
        Me.Label31 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextTab1 = New System.Windows.Forms.TabPage
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkC02ShowContextMenu = New System.Windows.Forms.CheckBox
        Me.txtC02MaxLength = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtC02PasswordChar = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboC02ImeStatus = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkC02IsLengthAsByte = New System.Windows.Forms.CheckBox
        Me.chkC02HighlightText = New System.Windows.Forms.CheckBox
        Me.cboC02ImeMode = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextTab2 = New System.Windows.Forms.TabPage
        Me.chkC02AllowSpace = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtC02CustomMask = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextTab3 = New System.Windows.Forms.TabPage
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtC02Text = New System.Windows.Forms.TextBox
        Me.TextTab4 = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.MaskTab1 = New System.Windows.Forms.TabPage
        Me.txtC03PromptChar = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cboC03ImeStatus = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkC03ShowContextMenu = New System.Windows.Forms.CheckBox
        Me.chkC03AllowSpace = New System.Windows.Forms.CheckBox
        Me.chkC03HighlightText = New System.Windows.Forms.CheckBox
        Me.cboC03ImeMode = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboC03ClipMode = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.MaskTab2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtC03sFormatString = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.MaskTab3 = New System.Windows.Forms.TabPage
        Me.Label22 = New System.Windows.Forms.Label
        Me.MaskTab4 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.XKeys = New System.Windows.Forms.TabPage
        Me.cmdEnter = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabControl.SuspendLayout()
        Me.NumTab1.SuspendLayout()
        Me.NumTab2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.NumTab3.SuspendLayout()
        Me.NumTab4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TextTab1.SuspendLayout()
        Me.TextTab2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TextTab3.SuspendLayout()
        Me.TextTab4.SuspendLayout()
        Me.MaskTab1.SuspendLayout()
        Me.MaskTab2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.MaskTab3.SuspendLayout()
        Me.MaskTab4.SuspendLayout()
        Me.SuspendLayout()
        'TabControl
        Me.TabControl.Controls.Add(Me.NumTab1)
        Me.TabControl.Controls.Add(Me.NumTab2)
        Me.TabControl.Controls.Add(Me.NumTab3)
        Me.TabControl.Controls.Add(Me.NumTab4)
        Me.TabControl.Controls.Add(Me.TextTab1)
        Me.TabControl.Controls.Add(Me.TextTab2)
        Me.TabControl.Controls.Add(Me.TextTab3)
        Me.TabControl.Controls.Add(Me.TextTab4)
        Me.TabControl.Controls.Add(Me.MaskTab1)
        Me.TabControl.Controls.Add(Me.MaskTab2)
        Me.TabControl.Controls.Add(Me.MaskTab3)
        Me.TabControl.Controls.Add(Me.MaskTab4)
        Me.TabControl.Controls.Add(Me.XKeys)
        Me.TabControl.HotTrack = True
        Me.TabControl.Location = New System.Drawing.Point(10, 10)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl.Multiline = True
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(377, 252)
        Me.TabControl.TabIndex = 0
        'NumTab1
        Me.NumTab1.Controls.Add(Me.Label24)
        Me.NumTab1.Controls.Add(Me.chkC01ShowContextMenu)
        Me.NumTab1.Controls.Add(Me.chkC01HighlightText)
        Me.NumTab1.Controls.Add(Me.cboC01ClipMode)
        Me.NumTab1.Controls.Add(Me.Label1)
        Me.NumTab1.Location = New System.Drawing.Point(4, 38)
        Me.NumTab1.Margin = New System.Windows.Forms.Padding(4)
        Me.NumTab1.Name = "NumTab1"
        Me.NumTab1.Padding = New System.Windows.Forms.Padding(4)
        Me.NumTab1.Size = New System.Drawing.Size(369, 210)
        Me.NumTab1.TabIndex = 0
        Me.NumTab1.Text = "全般"
        Me.NumTab1.UseVisualStyleBackColor = True
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.ForeColor = System.Drawing.Color.Red
        Me.Label24.Location = New System.Drawing.Point(7, 185)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "全般(Num)"
        Me.Label24.Visible = False
        'chkC01ShowContextMenu
        Me.chkC01ShowContextMenu.AutoSize = True
        Me.chkC01ShowContextMenu.Location = New System.Drawing.Point(12, 68)
        Me.chkC01ShowContextMenu.Name = "chkC01ShowContextMenu"
        Me.chkC01ShowContextMenu.Size = New System.Drawing.Size(138, 16)
        Me.chkC01ShowContextMenu.TabIndex = 3
        Me.chkC01ShowContextMenu.Text = "ﾎﾟｯﾌﾟｱｯﾌﾟﾒﾆｭｰを表示"
        Me.chkC01ShowContextMenu.UseVisualStyleBackColor = True
        'chkC01HighlightText
        Me.chkC01HighlightText.AutoSize = True
        Me.chkC01HighlightText.Location = New System.Drawing.Point(12, 46)
        Me.chkC01HighlightText.Name = "chkC01HighlightText"
        Me.chkC01HighlightText.Size = New System.Drawing.Size(126, 16)
        Me.chkC01HighlightText.TabIndex = 2
        Me.chkC01HighlightText.Text = "ｺﾝﾄﾛｰﾙ内容をﾊｲﾗｲﾄ"
        Me.chkC01HighlightText.UseVisualStyleBackColor = True
        'cboC01ClipMode
        Me.cboC01ClipMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC01ClipMode.FormattingEnabled = True
        Me.cboC01ClipMode.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC01ClipMode.Location = New System.Drawing.Point(100, 7)
        Me.cboC01ClipMode.Name = "cboC01ClipMode"
        Me.cboC01ClipMode.Size = New System.Drawing.Size(258, 20)
        Me.cboC01ClipMode.TabIndex = 1
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ClipMode"
        'NumTab2
        Me.NumTab2.Controls.Add(Me.GroupBox1)
        Me.NumTab2.Controls.Add(Me.Label26)
        Me.NumTab2.Controls.Add(Me.txtC01DisplayFormat)
        Me.NumTab2.Controls.Add(Me.txtC01CustomFormat)
        Me.NumTab2.Controls.Add(Me.Label3)
        Me.NumTab2.Controls.Add(Me.Label2)
        Me.NumTab2.Location = New System.Drawing.Point(4, 38)
        Me.NumTab2.Margin = New System.Windows.Forms.Padding(4)
        Me.NumTab2.Name = "NumTab2"
        Me.NumTab2.Padding = New System.Windows.Forms.Padding(4)
        Me.NumTab2.Size = New System.Drawing.Size(369, 210)
        Me.NumTab2.TabIndex = 1
        Me.NumTab2.Text = "ﾌｫｰﾏｯﾄ"
        Me.NumTab2.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(348, 124)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "書式"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(6, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(161, 96)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "# 数値(ゼロの場合は非表示)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 数値" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ". 小" & _
            "数点の区切り文字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ", 書式区切り文字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "使用" & _
            "例" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "###,###,###" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "###,###.##0"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(106, 54)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 12)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "ﾌｫｰﾏｯﾄ(Num)"
        Me.Label26.Visible = False
        'txtC01DisplayFormat
        Me.txtC01DisplayFormat.Location = New System.Drawing.Point(100, 37)
        Me.txtC01DisplayFormat.Name = "txtC01DisplayFormat"
        Me.txtC01DisplayFormat.Size = New System.Drawing.Size(258, 19)
        Me.txtC01DisplayFormat.TabIndex = 12
        'txtC01CustomFormat
        Me.txtC01CustomFormat.Location = New System.Drawing.Point(100, 7)
        Me.txtC01CustomFormat.Name = "txtC01CustomFormat"
        Me.txtC01CustomFormat.Size = New System.Drawing.Size(258, 19)
        Me.txtC01CustomFormat.TabIndex = 11
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Display Format"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Format"
        'NumTab3
        Me.NumTab3.Controls.Add(Me.Label29)
        Me.NumTab3.Controls.Add(Me.txtC01Value)
        Me.NumTab3.Controls.Add(Me.txtC01MaxValue)
        Me.NumTab3.Controls.Add(Me.txtC01MinValue)
        Me.NumTab3.Controls.Add(Me.Label6)
        Me.NumTab3.Controls.Add(Me.Label5)
        Me.NumTab3.Controls.Add(Me.Label4)
        Me.NumTab3.Location = New System.Drawing.Point(4, 38)
        Me.NumTab3.Name = "NumTab3"
        Me.NumTab3.Size = New System.Drawing.Size(369, 210)
        Me.NumTab3.TabIndex = 2
        Me.NumTab3.Text = "ﾃﾞｰﾀ値"
        Me.NumTab3.UseVisualStyleBackColor = True
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(9, 180)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 12)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "ﾃﾞｰﾀ値(Num)"
        Me.Label29.Visible = False
        'txtC01Value
        Me.txtC01Value.Location = New System.Drawing.Point(100, 66)
        Me.txtC01Value.Name = "txtC01Value"
        Me.txtC01Value.Size = New System.Drawing.Size(258, 19)
        Me.txtC01Value.TabIndex = 16
        'txtC01MaxValue
        Me.txtC01MaxValue.Location = New System.Drawing.Point(100, 37)
        Me.txtC01MaxValue.Name = "txtC01MaxValue"
        Me.txtC01MaxValue.Size = New System.Drawing.Size(258, 19)
        Me.txtC01MaxValue.TabIndex = 15
        'txtC01MinValue
        Me.txtC01MinValue.Location = New System.Drawing.Point(100, 7)
        Me.txtC01MinValue.Name = "txtC01MinValue"
        Me.txtC01MinValue.Size = New System.Drawing.Size(258, 19)
        Me.txtC01MinValue.TabIndex = 14
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Value"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "MaxValue"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "MinValue"
        'NumTab4
        Me.NumTab4.Controls.Add(Me.Label31)
        Me.NumTab4.Controls.Add(Me.GroupBox2)
        Me.NumTab4.Location = New System.Drawing.Point(4, 38)
        Me.NumTab4.Name = "NumTab4"
        Me.NumTab4.Size = New System.Drawing.Size(369, 210)
        Me.NumTab4.TabIndex = 3
        Me.NumTab4.Text = "ﾎﾞﾀﾝ定義"
        Me.NumTab4.UseVisualStyleBackColor = True
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(7, 175)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 12)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "ﾎﾞﾀﾝ値(Num)"
        Me.Label31.Visible = False
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.TextBox7)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(309, 108)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ｽﾋﾟﾝ機能"
        'CheckBox4
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(67, 71)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(120, 16)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "増減値の自動ﾙｰﾌﾟ"
        Me.CheckBox4.UseVisualStyleBackColor = True
        'CheckBox3
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(67, 46)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(108, 16)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "ｽﾋﾟﾝ機能を有効"
        Me.CheckBox3.UseVisualStyleBackColor = True
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(67, 18)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(142, 19)
        Me.TextBox7.TabIndex = 1
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "増減値"
        'TextTab1
        Me.TextTab1.Controls.Add(Me.Label25)
        Me.TextTab1.Controls.Add(Me.chkC02ShowContextMenu)
        Me.TextTab1.Controls.Add(Me.txtC02MaxLength)
        Me.TextTab1.Controls.Add(Me.Label12)
        Me.TextTab1.Controls.Add(Me.txtC02PasswordChar)
        Me.TextTab1.Controls.Add(Me.Label11)
        Me.TextTab1.Controls.Add(Me.cboC02ImeStatus)
        Me.TextTab1.Controls.Add(Me.Label10)
        Me.TextTab1.Controls.Add(Me.chkC02IsLengthAsByte)
        Me.TextTab1.Controls.Add(Me.chkC02HighlightText)
        Me.TextTab1.Controls.Add(Me.cboC02ImeMode)
        Me.TextTab1.Controls.Add(Me.Label9)
        Me.TextTab1.Location = New System.Drawing.Point(4, 38)
        Me.TextTab1.Name = "TextTab1"
        Me.TextTab1.Size = New System.Drawing.Size(369, 210)
        Me.TextTab1.TabIndex = 5
        Me.TextTab1.Text = "全般"
        Me.TextTab1.UseVisualStyleBackColor = True
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(219, 137)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "全般(Text)"
        Me.Label25.Visible = False
        'chkC02ShowContextMenu
        Me.chkC02ShowContextMenu.AutoSize = True
        Me.chkC02ShowContextMenu.Location = New System.Drawing.Point(13, 156)
        Me.chkC02ShowContextMenu.Name = "chkC02ShowContextMenu"
        Me.chkC02ShowContextMenu.Size = New System.Drawing.Size(138, 16)
        Me.chkC02ShowContextMenu.TabIndex = 36
        Me.chkC02ShowContextMenu.Text = "ﾎﾟｯﾌﾟｱｯﾌﾟﾒﾆｭｰを表示"
        Me.chkC02ShowContextMenu.UseVisualStyleBackColor = True
        'txtC02MaxLength
        Me.txtC02MaxLength.Location = New System.Drawing.Point(100, 67)
        Me.txtC02MaxLength.Name = "txtC02MaxLength"
        Me.txtC02MaxLength.Size = New System.Drawing.Size(115, 19)
        Me.txtC02MaxLength.TabIndex = 33
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "MaxLength"
        'txtC02PasswordChar
        Me.txtC02PasswordChar.Location = New System.Drawing.Point(243, 88)
        Me.txtC02PasswordChar.MaxLength = 1
        Me.txtC02PasswordChar.Name = "txtC02PasswordChar"
        Me.txtC02PasswordChar.Size = New System.Drawing.Size(115, 19)
        Me.txtC02PasswordChar.TabIndex = 32
        Me.txtC02PasswordChar.Visible = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(153, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 12)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "PassWordChar"
        Me.Label11.Visible = False
        'cboC02ImeStatus
        Me.cboC02ImeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC02ImeStatus.FormattingEnabled = True
        Me.cboC02ImeStatus.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC02ImeStatus.Location = New System.Drawing.Point(100, 37)
        Me.cboC02ImeStatus.Name = "cboC02ImeStatus"
        Me.cboC02ImeStatus.Size = New System.Drawing.Size(258, 20)
        Me.cboC02ImeStatus.TabIndex = 31
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 12)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "ImeStatus"
        'chkC02IsLengthAsByte
        Me.chkC02IsLengthAsByte.AutoSize = True
        Me.chkC02IsLengthAsByte.Location = New System.Drawing.Point(13, 131)
        Me.chkC02IsLengthAsByte.Name = "chkC02IsLengthAsByte"
        Me.chkC02IsLengthAsByte.Size = New System.Drawing.Size(156, 16)
        Me.chkC02IsLengthAsByte.TabIndex = 35
        Me.chkC02IsLengthAsByte.Text = "ﾊﾞｲﾄ単位で文字数を取得"
        Me.chkC02IsLengthAsByte.UseVisualStyleBackColor = True
        'chkC02HighlightText
        Me.chkC02HighlightText.AutoSize = True
        Me.chkC02HighlightText.Location = New System.Drawing.Point(13, 106)
        Me.chkC02HighlightText.Name = "chkC02HighlightText"
        Me.chkC02HighlightText.Size = New System.Drawing.Size(126, 16)
        Me.chkC02HighlightText.TabIndex = 34
        Me.chkC02HighlightText.Text = "ｺﾝﾄﾛｰﾙ内容をﾊｲﾗｲﾄ"
        Me.chkC02HighlightText.UseVisualStyleBackColor = True
        'cboC02ImeMode
        Me.cboC02ImeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC02ImeMode.FormattingEnabled = True
        Me.cboC02ImeMode.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC02ImeMode.Location = New System.Drawing.Point(100, 7)
        Me.cboC02ImeMode.Name = "cboC02ImeMode"
        Me.cboC02ImeMode.Size = New System.Drawing.Size(258, 20)
        Me.cboC02ImeMode.TabIndex = 30
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "ImeMode"
        'TextTab2
        Me.TextTab2.Controls.Add(Me.chkC02AllowSpace)
        Me.TextTab2.Controls.Add(Me.Label27)
        Me.TextTab2.Controls.Add(Me.GroupBox3)
        Me.TextTab2.Controls.Add(Me.txtC02CustomMask)
        Me.TextTab2.Controls.Add(Me.Label16)
        Me.TextTab2.Location = New System.Drawing.Point(4, 38)
        Me.TextTab2.Name = "TextTab2"
        Me.TextTab2.Size = New System.Drawing.Size(369, 210)
        Me.TextTab2.TabIndex = 6
        Me.TextTab2.Text = "ﾌｫｰﾏｯﾄ"
        Me.TextTab2.UseVisualStyleBackColor = True
        'chkC02AllowSpace
        Me.chkC02AllowSpace.AutoSize = True
        Me.chkC02AllowSpace.Location = New System.Drawing.Point(10, 32)
        Me.chkC02AllowSpace.Name = "chkC02AllowSpace"
        Me.chkC02AllowSpace.Size = New System.Drawing.Size(102, 16)
        Me.chkC02AllowSpace.TabIndex = 41
        Me.chkC02AllowSpace.Text = "ｽﾍﾟｰｽを入力可"
        Me.chkC02AllowSpace.UseVisualStyleBackColor = True
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(202, 34)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 12)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "ﾌｫｰﾏｯﾄ(Tex)"
        Me.Label27.Visible = False
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 59)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 129)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Format 書式一覧"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(6, 18)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(203, 96)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "#  数字および数字関連記号" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    （0～9、+ - $ % \ , .）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9  数字（0～9）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A  大文" & _
            "字のアルファベット（A～Z）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a  小文字のアルファベット（a～z）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "H  すべての半角" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "K  半" & _
            "角ｶﾀｶﾅ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ｚ すべての全角"
        'txtC02CustomMask
        Me.txtC02CustomMask.Location = New System.Drawing.Point(100, 7)
        Me.txtC02CustomMask.Name = "txtC02CustomMask"
        Me.txtC02CustomMask.Size = New System.Drawing.Size(258, 19)
        Me.txtC02CustomMask.TabIndex = 40
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Format"
        'TextTab3
        Me.TextTab3.Controls.Add(Me.Label28)
        Me.TextTab3.Controls.Add(Me.Label13)
        Me.TextTab3.Controls.Add(Me.txtC02Text)
        Me.TextTab3.Location = New System.Drawing.Point(4, 38)
        Me.TextTab3.Name = "TextTab3"
        Me.TextTab3.Size = New System.Drawing.Size(369, 210)
        Me.TextTab3.TabIndex = 7
        Me.TextTab3.Text = "ﾃﾞｰﾀ値"
        Me.TextTab3.UseVisualStyleBackColor = True
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label28.ForeColor = System.Drawing.Color.Red
        Me.Label28.Location = New System.Drawing.Point(224, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 12)
        Me.Label28.TabIndex = 25
        Me.Label28.Text = "ﾃﾞｰﾀ値(Tex)"
        Me.Label28.Visible = False
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Text"
        'txtC02Text
        Me.txtC02Text.Location = New System.Drawing.Point(10, 28)
        Me.txtC02Text.Multiline = True
        Me.txtC02Text.Name = "txtC02Text"
        Me.txtC02Text.Size = New System.Drawing.Size(349, 165)
        Me.txtC02Text.TabIndex = 50
        'TextTab4
        Me.TextTab4.Controls.Add(Me.Label30)
        Me.TextTab4.Location = New System.Drawing.Point(4, 38)
        Me.TextTab4.Name = "TextTab4"
        Me.TextTab4.Size = New System.Drawing.Size(369, 210)
        Me.TextTab4.TabIndex = 8
        Me.TextTab4.Text = "ﾎﾞﾀﾝ定義"
        Me.TextTab4.UseVisualStyleBackColor = True
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(3, 180)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 12)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "ﾎﾞﾀﾝ定義(Text)"
        Me.Label30.Visible = False
        'MaskTab1
        Me.MaskTab1.Controls.Add(Me.txtC03PromptChar)
        Me.MaskTab1.Controls.Add(Me.Label35)
        Me.MaskTab1.Controls.Add(Me.cboC03ImeStatus)
        Me.MaskTab1.Controls.Add(Me.Label36)
        Me.MaskTab1.Controls.Add(Me.Label20)
        Me.MaskTab1.Controls.Add(Me.chkC03ShowContextMenu)
        Me.MaskTab1.Controls.Add(Me.chkC03AllowSpace)
        Me.MaskTab1.Controls.Add(Me.chkC03HighlightText)
        Me.MaskTab1.Controls.Add(Me.cboC03ImeMode)
        Me.MaskTab1.Controls.Add(Me.Label18)
        Me.MaskTab1.Controls.Add(Me.cboC03ClipMode)
        Me.MaskTab1.Controls.Add(Me.Label17)
        Me.MaskTab1.Location = New System.Drawing.Point(4, 38)
        Me.MaskTab1.Name = "MaskTab1"
        Me.MaskTab1.Size = New System.Drawing.Size(369, 210)
        Me.MaskTab1.TabIndex = 10
        Me.MaskTab1.Text = "全般"
        Me.MaskTab1.UseVisualStyleBackColor = True
        'txtC03PromptChar
        Me.txtC03PromptChar.Location = New System.Drawing.Point(93, 96)
        Me.txtC03PromptChar.MaxLength = 1
        Me.txtC03PromptChar.Name = "txtC03PromptChar"
        Me.txtC03PromptChar.Size = New System.Drawing.Size(40, 19)
        Me.txtC03PromptChar.TabIndex = 68
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(10, 99)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 66
        Me.Label35.Text = "PromptChar"
        'cboC03ImeStatus
        Me.cboC03ImeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC03ImeStatus.FormattingEnabled = True
        Me.cboC03ImeStatus.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC03ImeStatus.Location = New System.Drawing.Point(93, 65)
        Me.cboC03ImeStatus.Name = "cboC03ImeStatus"
        Me.cboC03ImeStatus.Size = New System.Drawing.Size(265, 20)
        Me.cboC03ImeStatus.TabIndex = 67
        Me.cboC03ImeStatus.Visible = False
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(10, 68)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 65
        Me.Label36.Text = "ImeStatus"
        Me.Label36.Visible = False
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(301, 103)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 12)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "全般(Mask)"
        Me.Label20.Visible = False
        'chkC03ShowContextMenu
        Me.chkC03ShowContextMenu.AutoSize = True
        Me.chkC03ShowContextMenu.Location = New System.Drawing.Point(10, 155)
        Me.chkC03ShowContextMenu.Name = "chkC03ShowContextMenu"
        Me.chkC03ShowContextMenu.Size = New System.Drawing.Size(138, 16)
        Me.chkC03ShowContextMenu.TabIndex = 63
        Me.chkC03ShowContextMenu.Text = "ﾎﾟｯﾌﾟｱｯﾌﾟﾒﾆｭｰを表示"
        Me.chkC03ShowContextMenu.UseVisualStyleBackColor = True
        'chkC03AllowSpace
        Me.chkC03AllowSpace.AutoSize = True
        Me.chkC03AllowSpace.Location = New System.Drawing.Point(10, 177)
        Me.chkC03AllowSpace.Name = "chkC03AllowSpace"
        Me.chkC03AllowSpace.Size = New System.Drawing.Size(102, 16)
        Me.chkC03AllowSpace.TabIndex = 64
        Me.chkC03AllowSpace.Text = "ｽﾍﾟｰｽを入力可"
        Me.chkC03AllowSpace.UseVisualStyleBackColor = True
        'chkC03HighlightText
        Me.chkC03HighlightText.AutoSize = True
        Me.chkC03HighlightText.Location = New System.Drawing.Point(10, 133)
        Me.chkC03HighlightText.Name = "chkC03HighlightText"
        Me.chkC03HighlightText.Size = New System.Drawing.Size(126, 16)
        Me.chkC03HighlightText.TabIndex = 62
        Me.chkC03HighlightText.Text = "ｺﾝﾄﾛｰﾙ内容をﾊｲﾗｲﾄ"
        Me.chkC03HighlightText.UseVisualStyleBackColor = True
        'cboC03ImeMode
        Me.cboC03ImeMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC03ImeMode.FormattingEnabled = True
        Me.cboC03ImeMode.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC03ImeMode.Location = New System.Drawing.Point(93, 36)
        Me.cboC03ImeMode.Name = "cboC03ImeMode"
        Me.cboC03ImeMode.Size = New System.Drawing.Size(265, 20)
        Me.cboC03ImeMode.TabIndex = 61
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 12)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "ImeMode"
        'cboC03ClipMode
        Me.cboC03ClipMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboC03ClipMode.FormattingEnabled = True
        Me.cboC03ClipMode.Items.AddRange(New Object() {"0-クリップモード", "1-"})
        Me.cboC03ClipMode.Location = New System.Drawing.Point(93, 7)
        Me.cboC03ClipMode.Name = "cboC03ClipMode"
        Me.cboC03ClipMode.Size = New System.Drawing.Size(265, 20)
        Me.cboC03ClipMode.TabIndex = 60
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "ClipMode"
        'MaskTab2
        Me.MaskTab2.Controls.Add(Me.GroupBox4)
        Me.MaskTab2.Controls.Add(Me.Label21)
        Me.MaskTab2.Controls.Add(Me.txtC03sFormatString)
        Me.MaskTab2.Controls.Add(Me.Label19)
        Me.MaskTab2.Location = New System.Drawing.Point(4, 38)
        Me.MaskTab2.Name = "MaskTab2"
        Me.MaskTab2.Size = New System.Drawing.Size(369, 210)
        Me.MaskTab2.TabIndex = 11
        Me.MaskTab2.Text = "ﾌｫｰﾏｯﾄ"
        Me.MaskTab2.UseVisualStyleBackColor = True
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 35)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(348, 153)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "書式一覧"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(6, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(119, 36)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "使用例 99年99月99日" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9  数字（0～9）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(3, 189)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 12)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "ﾌｫｰﾏｯﾄ(Mask)"
        Me.Label21.Visible = False
        'txtC03sFormatString
        Me.txtC03sFormatString.Location = New System.Drawing.Point(100, 7)
        Me.txtC03sFormatString.Name = "txtC03sFormatString"
        Me.txtC03sFormatString.Size = New System.Drawing.Size(258, 19)
        Me.txtC03sFormatString.TabIndex = 20
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 12)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Format"
        'MaskTab3
        Me.MaskTab3.Controls.Add(Me.Label22)
        Me.MaskTab3.Location = New System.Drawing.Point(4, 38)
        Me.MaskTab3.Name = "MaskTab3"
        Me.MaskTab3.Size = New System.Drawing.Size(369, 210)
        Me.MaskTab3.TabIndex = 12
        Me.MaskTab3.Text = "ﾃﾞｰﾀ値"
        Me.MaskTab3.UseVisualStyleBackColor = True
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(3, 176)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 12)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "ﾃﾞｰﾀ値(Mask)"
        Me.Label22.Visible = False
        'MaskTab4
        Me.MaskTab4.Controls.Add(Me.Label23)
        Me.MaskTab4.Location = New System.Drawing.Point(4, 38)
        Me.MaskTab4.Name = "MaskTab4"
        Me.MaskTab4.Size = New System.Drawing.Size(369, 210)
        Me.MaskTab4.TabIndex = 13
        Me.MaskTab4.Text = "ﾎﾞﾀﾝ定義"
        Me.MaskTab4.UseVisualStyleBackColor = True
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(3, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 12)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "ﾎﾞﾀﾝ値(Mask)"
        Me.Label23.Visible = False
        'XKeys
        Me.XKeys.Location = New System.Drawing.Point(4, 38)
        Me.XKeys.Name = "XKeys"
        Me.XKeys.Size = New System.Drawing.Size(369, 210)
        Me.XKeys.TabIndex = 4
        Me.XKeys.Text = "ｷｰ定義"
        Me.XKeys.UseVisualStyleBackColor = True
        'cmdEnter
        Me.cmdEnter.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdEnter.Image = CType(resources.GetObject("cmdEnter.Image"), System.Drawing.Image)
        Me.cmdEnter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEnter.Location = New System.Drawing.Point(151, 269)
        Me.cmdEnter.Name = "cmdEnter"
        Me.cmdEnter.Size = New System.Drawing.Size(113, 35)
        Me.cmdEnter.TabIndex = 200
        Me.cmdEnter.Text = " 確定"
        'cmdCancel
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancel.Location = New System.Drawing.Point(270, 269)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(113, 35)
        Me.cmdCancel.TabIndex = 201
        Me.cmdCancel.Text = " 取消"
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(82, 73)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(145, 19)
        Me.TextBox6.TabIndex = 16
        'TextBox11
        Me.TextBox11.Location = New System.Drawing.Point(82, 45)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(145, 19)
        Me.TextBox11.TabIndex = 15
        'TextBox12
        Me.TextBox12.Location = New System.Drawing.Point(82, 17)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(145, 19)
        Me.TextBox12.TabIndex = 14
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Value"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 12)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "MaxValue"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 12)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "MinValue"
        'RWPropertyForm
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(395, 314)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdEnter)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.TabControl)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "XCOM025S01"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プロパティ設定画面"
        Me.TabControl.ResumeLayout(False)
        Me.NumTab1.ResumeLayout(False)
        Me.NumTab1.PerformLayout()
        Me.NumTab2.ResumeLayout(False)
        Me.NumTab2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.NumTab3.ResumeLayout(False)
        Me.NumTab3.PerformLayout()
        Me.NumTab4.ResumeLayout(False)
        Me.NumTab4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TextTab1.ResumeLayout(False)
        Me.TextTab1.PerformLayout()
        Me.TextTab2.ResumeLayout(False)
        Me.TextTab2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TextTab3.ResumeLayout(False)
        Me.TextTab3.PerformLayout()
        Me.TextTab4.ResumeLayout(False)
        Me.TextTab4.PerformLayout()
        Me.MaskTab1.ResumeLayout(False)
        Me.MaskTab1.PerformLayout()
        Me.MaskTab2.ResumeLayout(False)
        Me.MaskTab2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.MaskTab3.ResumeLayout(False)
        Me.MaskTab3.PerformLayout()
        Me.MaskTab4.ResumeLayout(False)
        Me.MaskTab4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents NumTab1 As System.Windows.Forms.TabPage
    Friend WithEvents NumTab2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdEnter As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboC01ClipMode As System.Windows.Forms.ComboBox
    Friend WithEvents chkC01ShowContextMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkC01HighlightText As System.Windows.Forms.CheckBox
    Friend WithEvents NumTab3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC01DisplayFormat As System.Windows.Forms.TextBox
    Friend WithEvents txtC01CustomFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtC01Value As System.Windows.Forms.TextBox
    Friend WithEvents txtC01MaxValue As System.Windows.Forms.TextBox
    Friend WithEvents txtC01MinValue As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NumTab4 As System.Windows.Forms.TabPage
    Friend WithEvents XKeys As System.Windows.Forms.TabPage
    Friend WithEvents TextTab1 As System.Windows.Forms.TabPage
    Friend WithEvents TextTab2 As System.Windows.Forms.TabPage
    Friend WithEvents TextTab3 As System.Windows.Forms.TabPage
    Friend WithEvents TextTab4 As System.Windows.Forms.TabPage
    Friend WithEvents MaskTab1 As System.Windows.Forms.TabPage
    Friend WithEvents MaskTab2 As System.Windows.Forms.TabPage
    Friend WithEvents MaskTab3 As System.Windows.Forms.TabPage
    Friend WithEvents MaskTab4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkC02IsLengthAsByte As System.Windows.Forms.CheckBox
    Friend WithEvents chkC02HighlightText As System.Windows.Forms.CheckBox
    Friend WithEvents cboC02ImeMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkC02ShowContextMenu As System.Windows.Forms.CheckBox
    Friend WithEvents txtC02MaxLength As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtC02PasswordChar As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboC02ImeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtC02CustomMask As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtC02Text As System.Windows.Forms.TextBox
    Friend WithEvents cboC03ClipMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkC03ShowContextMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkC03AllowSpace As System.Windows.Forms.CheckBox
    Friend WithEvents chkC03HighlightText As System.Windows.Forms.CheckBox
    Friend WithEvents cboC03ImeMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtC03sFormatString As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkC02AllowSpace As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtC03PromptChar As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cboC03ImeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label

End Class
