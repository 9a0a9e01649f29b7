<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.tabTop_Main = New System.Windows.Forms.TabControl()
        Me.tab_Memo = New System.Windows.Forms.TabPage()
        Me.tab_Item = New System.Windows.Forms.TabPage()
        Me.tab_Template = New System.Windows.Forms.TabPage()
        Me.tab_File = New System.Windows.Forms.TabPage()
        Me.lbl_ItemLable1 = New System.Windows.Forms.Label()
        Me.cmb_Item1 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable2 = New System.Windows.Forms.Label()
        Me.cmb_Item2 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable3 = New System.Windows.Forms.Label()
        Me.cmb_Item3 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable4 = New System.Windows.Forms.Label()
        Me.cmb_Item4 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable5 = New System.Windows.Forms.Label()
        Me.cmb_Item5 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable6 = New System.Windows.Forms.Label()
        Me.cmb_Item6 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable7 = New System.Windows.Forms.Label()
        Me.cmb_Item7 = New System.Windows.Forms.ComboBox()
        Me.lbl_ItemLable8 = New System.Windows.Forms.Label()
        Me.cmb_Item8 = New System.Windows.Forms.ComboBox()
        Me.chk_Check0 = New System.Windows.Forms.CheckBox()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.txt_Memo = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable1 = New System.Windows.Forms.TextBox()
        Me.txt_Item1 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable2 = New System.Windows.Forms.TextBox()
        Me.txt_Item2 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable3 = New System.Windows.Forms.TextBox()
        Me.txt_Item3 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable4 = New System.Windows.Forms.TextBox()
        Me.txt_Item4 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable5 = New System.Windows.Forms.TextBox()
        Me.txt_Item5 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable6 = New System.Windows.Forms.TextBox()
        Me.txt_Item6 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable7 = New System.Windows.Forms.TextBox()
        Me.txt_Item7 = New System.Windows.Forms.TextBox()
        Me.txt_ItemLable8 = New System.Windows.Forms.TextBox()
        Me.txt_Item8 = New System.Windows.Forms.TextBox()
        Me.btn_ItemSave = New System.Windows.Forms.Button()
        Me.btn_ItemLoad = New System.Windows.Forms.Button()
        Me.txt_Template = New System.Windows.Forms.TextBox()
        Me.btn_TmpSave = New System.Windows.Forms.Button()
        Me.btn_TmpLoad = New System.Windows.Forms.Button()
        Me.txt_FileName = New System.Windows.Forms.TextBox()
        Me.btn_File = New System.Windows.Forms.Button()
        Me.txt_ItemFile = New System.Windows.Forms.TextBox()
        Me.btn_ItemFile = New System.Windows.Forms.Button()
        Me.btn_ItemFileDel = New System.Windows.Forms.Button()
        Me.txt_TemplateFile = New System.Windows.Forms.TextBox()
        Me.btn_TempFile = New System.Windows.Forms.Button()
        Me.btn_TempFileDel = New System.Windows.Forms.Button()
        Me.lbl_FontStatus = New System.Windows.Forms.Label()
        Me.btn_Font_Set = New System.Windows.Forms.Button()
        Me.btn_Font_Reset = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.mnu_Option = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnu_Registration = New System.Windows.Forms.MenuItem()
        Me.dlg_OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.font_Dialog = New System.Windows.Forms.FontDialog()
        '
        'tabTop_Main
        '
        Me.tabTop_Main.Controls.Add(Me.tab_Memo)
        Me.tabTop_Main.Controls.Add(Me.tab_Item)
        Me.tabTop_Main.Controls.Add(Me.tab_Template)
        Me.tabTop_Main.Controls.Add(Me.tab_File)
        Me.tabTop_Main.Location = New System.Drawing.Point(0, 0)
        Me.tabTop_Main.Name = "tabTop_Main"
        Me.tabTop_Main.Size = New System.Drawing.Size(500, 450)
        '
        'tab_Memo
        '
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable1)
        Me.tab_Memo.Controls.Add(Me.cmb_Item1)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable2)
        Me.tab_Memo.Controls.Add(Me.cmb_Item2)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable3)
        Me.tab_Memo.Controls.Add(Me.cmb_Item3)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable4)
        Me.tab_Memo.Controls.Add(Me.cmb_Item4)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable5)
        Me.tab_Memo.Controls.Add(Me.cmb_Item5)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable6)
        Me.tab_Memo.Controls.Add(Me.cmb_Item6)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable7)
        Me.tab_Memo.Controls.Add(Me.cmb_Item7)
        Me.tab_Memo.Controls.Add(Me.lbl_ItemLable8)
        Me.tab_Memo.Controls.Add(Me.cmb_Item8)
        Me.tab_Memo.Controls.Add(Me.chk_Check0)
        Me.tab_Memo.Controls.Add(Me.btn_Add)
        Me.tab_Memo.Controls.Add(Me.txt_Memo)
        Me.tab_Memo.Name = "tab_Memo"
        Me.tab_Memo.Text = "メモ"
        '
        'tab_Item
        '
        Me.tab_Item.Controls.Add(Me.txt_ItemLable1)
        Me.tab_Item.Controls.Add(Me.txt_Item1)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable2)
        Me.tab_Item.Controls.Add(Me.txt_Item2)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable3)
        Me.tab_Item.Controls.Add(Me.txt_Item3)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable4)
        Me.tab_Item.Controls.Add(Me.txt_Item4)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable5)
        Me.tab_Item.Controls.Add(Me.txt_Item5)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable6)
        Me.tab_Item.Controls.Add(Me.txt_Item6)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable7)
        Me.tab_Item.Controls.Add(Me.txt_Item7)
        Me.tab_Item.Controls.Add(Me.txt_ItemLable8)
        Me.tab_Item.Controls.Add(Me.txt_Item8)
        Me.tab_Item.Controls.Add(Me.btn_ItemSave)
        Me.tab_Item.Controls.Add(Me.btn_ItemLoad)
        Me.tab_Item.Name = "tab_Item"
        Me.tab_Item.Text = "項目"
        '
        'tab_Template
        '
        Me.tab_Template.Controls.Add(Me.txt_Template)
        Me.tab_Template.Controls.Add(Me.btn_TmpSave)
        Me.tab_Template.Controls.Add(Me.btn_TmpLoad)
        Me.tab_Template.Name = "tab_Template"
        Me.tab_Template.Text = "テンプレート"
        '
        'tab_File
        '
        Me.tab_File.Controls.Add(Me.txt_FileName)
        Me.tab_File.Controls.Add(Me.btn_File)
        Me.tab_File.Controls.Add(Me.txt_ItemFile)
        Me.tab_File.Controls.Add(Me.btn_ItemFile)
        Me.tab_File.Controls.Add(Me.btn_ItemFileDel)
        Me.tab_File.Controls.Add(Me.txt_TemplateFile)
        Me.tab_File.Controls.Add(Me.btn_TempFile)
        Me.tab_File.Controls.Add(Me.btn_TempFileDel)
        Me.tab_File.Controls.Add(Me.lbl_FontStatus)
        Me.tab_File.Controls.Add(Me.btn_Font_Set)
        Me.tab_File.Controls.Add(Me.btn_Font_Reset)
        Me.tab_File.Name = "tab_File"
        Me.tab_File.Text = "ファイル"
        '
        'lbl_ItemLable1
        '
        Me.lbl_ItemLable1.Location = New System.Drawing.Point(8, 11)
        Me.lbl_ItemLable1.Name = "lbl_ItemLable1"
        Me.lbl_ItemLable1.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable1.Text = "項目1"
        '
        'cmb_Item1
        '
        Me.cmb_Item1.Location = New System.Drawing.Point(70, 8)
        Me.cmb_Item1.Name = "cmb_Item1"
        Me.cmb_Item1.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable2
        '
        Me.lbl_ItemLable2.Location = New System.Drawing.Point(8, 37)
        Me.lbl_ItemLable2.Name = "lbl_ItemLable2"
        Me.lbl_ItemLable2.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable2.Text = "項目2"
        '
        'cmb_Item2
        '
        Me.cmb_Item2.Location = New System.Drawing.Point(70, 34)
        Me.cmb_Item2.Name = "cmb_Item2"
        Me.cmb_Item2.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable3
        '
        Me.lbl_ItemLable3.Location = New System.Drawing.Point(8, 63)
        Me.lbl_ItemLable3.Name = "lbl_ItemLable3"
        Me.lbl_ItemLable3.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable3.Text = "項目3"
        '
        'cmb_Item3
        '
        Me.cmb_Item3.Location = New System.Drawing.Point(70, 60)
        Me.cmb_Item3.Name = "cmb_Item3"
        Me.cmb_Item3.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable4
        '
        Me.lbl_ItemLable4.Location = New System.Drawing.Point(8, 89)
        Me.lbl_ItemLable4.Name = "lbl_ItemLable4"
        Me.lbl_ItemLable4.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable4.Text = "項目4"
        '
        'cmb_Item4
        '
        Me.cmb_Item4.Location = New System.Drawing.Point(70, 86)
        Me.cmb_Item4.Name = "cmb_Item4"
        Me.cmb_Item4.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable5
        '
        Me.lbl_ItemLable5.Location = New System.Drawing.Point(8, 115)
        Me.lbl_ItemLable5.Name = "lbl_ItemLable5"
        Me.lbl_ItemLable5.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable5.Text = "項目5"
        '
        'cmb_Item5
        '
        Me.cmb_Item5.Location = New System.Drawing.Point(70, 112)
        Me.cmb_Item5.Name = "cmb_Item5"
        Me.cmb_Item5.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable6
        '
        Me.lbl_ItemLable6.Location = New System.Drawing.Point(8, 141)
        Me.lbl_ItemLable6.Name = "lbl_ItemLable6"
        Me.lbl_ItemLable6.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable6.Text = "項目6"
        '
        'cmb_Item6
        '
        Me.cmb_Item6.Location = New System.Drawing.Point(70, 138)
        Me.cmb_Item6.Name = "cmb_Item6"
        Me.cmb_Item6.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable7
        '
        Me.lbl_ItemLable7.Location = New System.Drawing.Point(8, 167)
        Me.lbl_ItemLable7.Name = "lbl_ItemLable7"
        Me.lbl_ItemLable7.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable7.Text = "項目7"
        '
        'cmb_Item7
        '
        Me.cmb_Item7.Location = New System.Drawing.Point(70, 164)
        Me.cmb_Item7.Name = "cmb_Item7"
        Me.cmb_Item7.Size = New System.Drawing.Size(200, 20)
        '
        'lbl_ItemLable8
        '
        Me.lbl_ItemLable8.Location = New System.Drawing.Point(8, 193)
        Me.lbl_ItemLable8.Name = "lbl_ItemLable8"
        Me.lbl_ItemLable8.Size = New System.Drawing.Size(60, 20)
        Me.lbl_ItemLable8.Text = "項目8"
        '
        'cmb_Item8
        '
        Me.cmb_Item8.Location = New System.Drawing.Point(70, 190)
        Me.cmb_Item8.Name = "cmb_Item8"
        Me.cmb_Item8.Size = New System.Drawing.Size(200, 20)
        '
        'chk_Check0
        '
        Me.chk_Check0.Location = New System.Drawing.Point(290, 8)
        Me.chk_Check0.Name = "chk_Check0"
        Me.chk_Check0.Size = New System.Drawing.Size(100, 20)
        Me.chk_Check0.Text = "時刻"
        '
        'btn_Add
        '
        Me.btn_Add.Location = New System.Drawing.Point(290, 34)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(90, 23)
        Me.btn_Add.Text = "追加"
        '
        'txt_Memo
        '
        Me.txt_Memo.Multiline = True
        Me.txt_Memo.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Memo.Location = New System.Drawing.Point(8, 218)
        Me.txt_Memo.Name = "txt_Memo"
        Me.txt_Memo.Size = New System.Drawing.Size(476, 196)
        '
        'txt_ItemLable1
        '
        Me.txt_ItemLable1.Location = New System.Drawing.Point(8, 8)
        Me.txt_ItemLable1.Name = "txt_ItemLable1"
        Me.txt_ItemLable1.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item1
        '
        Me.txt_Item1.Multiline = True
        Me.txt_Item1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item1.Location = New System.Drawing.Point(8, 32)
        Me.txt_Item1.Name = "txt_Item1"
        Me.txt_Item1.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable2
        '
        Me.txt_ItemLable2.Location = New System.Drawing.Point(127, 8)
        Me.txt_ItemLable2.Name = "txt_ItemLable2"
        Me.txt_ItemLable2.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item2
        '
        Me.txt_Item2.Multiline = True
        Me.txt_Item2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item2.Location = New System.Drawing.Point(127, 32)
        Me.txt_Item2.Name = "txt_Item2"
        Me.txt_Item2.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable3
        '
        Me.txt_ItemLable3.Location = New System.Drawing.Point(246, 8)
        Me.txt_ItemLable3.Name = "txt_ItemLable3"
        Me.txt_ItemLable3.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item3
        '
        Me.txt_Item3.Multiline = True
        Me.txt_Item3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item3.Location = New System.Drawing.Point(246, 32)
        Me.txt_Item3.Name = "txt_Item3"
        Me.txt_Item3.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable4
        '
        Me.txt_ItemLable4.Location = New System.Drawing.Point(365, 8)
        Me.txt_ItemLable4.Name = "txt_ItemLable4"
        Me.txt_ItemLable4.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item4
        '
        Me.txt_Item4.Multiline = True
        Me.txt_Item4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item4.Location = New System.Drawing.Point(365, 32)
        Me.txt_Item4.Name = "txt_Item4"
        Me.txt_Item4.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable5
        '
        Me.txt_ItemLable5.Location = New System.Drawing.Point(8, 188)
        Me.txt_ItemLable5.Name = "txt_ItemLable5"
        Me.txt_ItemLable5.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item5
        '
        Me.txt_Item5.Multiline = True
        Me.txt_Item5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item5.Location = New System.Drawing.Point(8, 212)
        Me.txt_Item5.Name = "txt_Item5"
        Me.txt_Item5.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable6
        '
        Me.txt_ItemLable6.Location = New System.Drawing.Point(127, 188)
        Me.txt_ItemLable6.Name = "txt_ItemLable6"
        Me.txt_ItemLable6.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item6
        '
        Me.txt_Item6.Multiline = True
        Me.txt_Item6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item6.Location = New System.Drawing.Point(127, 212)
        Me.txt_Item6.Name = "txt_Item6"
        Me.txt_Item6.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable7
        '
        Me.txt_ItemLable7.Location = New System.Drawing.Point(246, 188)
        Me.txt_ItemLable7.Name = "txt_ItemLable7"
        Me.txt_ItemLable7.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item7
        '
        Me.txt_Item7.Multiline = True
        Me.txt_Item7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item7.Location = New System.Drawing.Point(246, 212)
        Me.txt_Item7.Name = "txt_Item7"
        Me.txt_Item7.Size = New System.Drawing.Size(115, 150)
        '
        'txt_ItemLable8
        '
        Me.txt_ItemLable8.Location = New System.Drawing.Point(365, 188)
        Me.txt_ItemLable8.Name = "txt_ItemLable8"
        Me.txt_ItemLable8.Size = New System.Drawing.Size(115, 20)
        '
        'txt_Item8
        '
        Me.txt_Item8.Multiline = True
        Me.txt_Item8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Item8.Location = New System.Drawing.Point(365, 212)
        Me.txt_Item8.Name = "txt_Item8"
        Me.txt_Item8.Size = New System.Drawing.Size(115, 150)
        '
        'btn_ItemSave
        '
        Me.btn_ItemSave.Location = New System.Drawing.Point(8, 372)
        Me.btn_ItemSave.Name = "btn_ItemSave"
        Me.btn_ItemSave.Size = New System.Drawing.Size(90, 23)
        Me.btn_ItemSave.Text = "保存"
        '
        'btn_ItemLoad
        '
        Me.btn_ItemLoad.Location = New System.Drawing.Point(104, 372)
        Me.btn_ItemLoad.Name = "btn_ItemLoad"
        Me.btn_ItemLoad.Size = New System.Drawing.Size(90, 23)
        Me.btn_ItemLoad.Text = "読込"
        '
        'txt_Template
        '
        Me.txt_Template.Multiline = True
        Me.txt_Template.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txt_Template.Location = New System.Drawing.Point(8, 8)
        Me.txt_Template.Name = "txt_Template"
        Me.txt_Template.Size = New System.Drawing.Size(476, 358)
        '
        'btn_TmpSave
        '
        Me.btn_TmpSave.Location = New System.Drawing.Point(8, 372)
        Me.btn_TmpSave.Name = "btn_TmpSave"
        Me.btn_TmpSave.Size = New System.Drawing.Size(90, 23)
        Me.btn_TmpSave.Text = "保存"
        '
        'btn_TmpLoad
        '
        Me.btn_TmpLoad.Location = New System.Drawing.Point(104, 372)
        Me.btn_TmpLoad.Name = "btn_TmpLoad"
        Me.btn_TmpLoad.Size = New System.Drawing.Size(90, 23)
        Me.btn_TmpLoad.Text = "読込"
        '
        'txt_FileName
        '
        Me.txt_FileName.Location = New System.Drawing.Point(8, 10)
        Me.txt_FileName.Name = "txt_FileName"
        Me.txt_FileName.Size = New System.Drawing.Size(260, 20)
        '
        'btn_File
        '
        Me.btn_File.Location = New System.Drawing.Point(274, 8)
        Me.btn_File.Name = "btn_File"
        Me.btn_File.Size = New System.Drawing.Size(120, 23)
        Me.btn_File.Text = "メモファイル"
        '
        'txt_ItemFile
        '
        Me.txt_ItemFile.Location = New System.Drawing.Point(8, 40)
        Me.txt_ItemFile.Name = "txt_ItemFile"
        Me.txt_ItemFile.Size = New System.Drawing.Size(260, 20)
        '
        'btn_ItemFile
        '
        Me.btn_ItemFile.Location = New System.Drawing.Point(274, 38)
        Me.btn_ItemFile.Name = "btn_ItemFile"
        Me.btn_ItemFile.Size = New System.Drawing.Size(120, 23)
        Me.btn_ItemFile.Text = "項目ファイル"
        '
        'btn_ItemFileDel
        '
        Me.btn_ItemFileDel.Location = New System.Drawing.Point(400, 38)
        Me.btn_ItemFileDel.Name = "btn_ItemFileDel"
        Me.btn_ItemFileDel.Size = New System.Drawing.Size(84, 23)
        Me.btn_ItemFileDel.Text = "既定に戻す"
        '
        'txt_TemplateFile
        '
        Me.txt_TemplateFile.Location = New System.Drawing.Point(8, 70)
        Me.txt_TemplateFile.Name = "txt_TemplateFile"
        Me.txt_TemplateFile.Size = New System.Drawing.Size(260, 20)
        '
        'btn_TempFile
        '
        Me.btn_TempFile.Location = New System.Drawing.Point(274, 68)
        Me.btn_TempFile.Name = "btn_TempFile"
        Me.btn_TempFile.Size = New System.Drawing.Size(120, 23)
        Me.btn_TempFile.Text = "テンプレートファイル"
        '
        'btn_TempFileDel
        '
        Me.btn_TempFileDel.Location = New System.Drawing.Point(400, 68)
        Me.btn_TempFileDel.Name = "btn_TempFileDel"
        Me.btn_TempFileDel.Size = New System.Drawing.Size(84, 23)
        Me.btn_TempFileDel.Text = "既定に戻す"
        '
        'lbl_FontStatus
        '
        Me.lbl_FontStatus.Location = New System.Drawing.Point(8, 104)
        Me.lbl_FontStatus.Name = "lbl_FontStatus"
        Me.lbl_FontStatus.Size = New System.Drawing.Size(260, 40)
        Me.lbl_FontStatus.Text = "フォント Aaあア"
        '
        'btn_Font_Set
        '
        Me.btn_Font_Set.Location = New System.Drawing.Point(274, 102)
        Me.btn_Font_Set.Name = "btn_Font_Set"
        Me.btn_Font_Set.Size = New System.Drawing.Size(120, 23)
        Me.btn_Font_Set.Text = "フォント"
        '
        'btn_Font_Reset
        '
        Me.btn_Font_Reset.Location = New System.Drawing.Point(400, 102)
        Me.btn_Font_Reset.Name = "btn_Font_Reset"
        Me.btn_Font_Reset.Size = New System.Drawing.Size(84, 23)
        Me.btn_Font_Reset.Text = "既定に戻す"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Option, Me.mnu_Registration})
        '
        'mnu_Option
        '
        Me.mnu_Option.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3})
        Me.mnu_Option.Text = "オプション"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "末尾に追加"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "メモをファイルに保存"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "項目を自動追加"
        '
        'dlg_OpenFile
        '
        Me.dlg_OpenFile.CheckFileExists = False
        '
        'font_Dialog
        '
        Me.font_Dialog.ShowColor = True
        '
        'frm_Main
        '
        Me.ClientSize = New System.Drawing.Size(500, 450)
        Me.Controls.Add(Me.tabTop_Main)
        Me.Menu = Me.MainMenu1
        Me.Name = "frm_Main"
        Me.Text = "SelectMemo"
    End Sub

    Friend WithEvents tabTop_Main As System.Windows.Forms.TabControl
    Friend WithEvents tab_Memo As System.Windows.Forms.TabPage
    Friend WithEvents tab_Item As System.Windows.Forms.TabPage
    Friend WithEvents tab_Template As System.Windows.Forms.TabPage
    Friend WithEvents tab_File As System.Windows.Forms.TabPage
    Friend WithEvents lbl_ItemLable1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item1 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable2 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item3 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable4 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item4 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable5 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item5 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable6 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item6 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable7 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item7 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ItemLable8 As System.Windows.Forms.Label
    Friend WithEvents cmb_Item8 As System.Windows.Forms.ComboBox
    Friend WithEvents chk_Check0 As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents txt_Memo As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item1 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable7 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item7 As System.Windows.Forms.TextBox
    Friend WithEvents txt_ItemLable8 As System.Windows.Forms.TextBox
    Friend WithEvents txt_Item8 As System.Windows.Forms.TextBox
    Friend WithEvents btn_ItemSave As System.Windows.Forms.Button
    Friend WithEvents btn_ItemLoad As System.Windows.Forms.Button
    Friend WithEvents txt_Template As System.Windows.Forms.TextBox
    Friend WithEvents btn_TmpSave As System.Windows.Forms.Button
    Friend WithEvents btn_TmpLoad As System.Windows.Forms.Button
    Friend WithEvents txt_FileName As System.Windows.Forms.TextBox
    Friend WithEvents btn_File As System.Windows.Forms.Button
    Friend WithEvents txt_ItemFile As System.Windows.Forms.TextBox
    Friend WithEvents btn_ItemFile As System.Windows.Forms.Button
    Friend WithEvents btn_ItemFileDel As System.Windows.Forms.Button
    Friend WithEvents txt_TemplateFile As System.Windows.Forms.TextBox
    Friend WithEvents btn_TempFile As System.Windows.Forms.Button
    Friend WithEvents btn_TempFileDel As System.Windows.Forms.Button
    Friend WithEvents lbl_FontStatus As System.Windows.Forms.Label
    Friend WithEvents btn_Font_Set As System.Windows.Forms.Button
    Friend WithEvents btn_Font_Reset As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnu_Option As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Registration As System.Windows.Forms.MenuItem
    Friend WithEvents dlg_OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents font_Dialog As System.Windows.Forms.FontDialog
End Class
