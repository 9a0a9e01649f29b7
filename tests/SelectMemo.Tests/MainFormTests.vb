<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts frm_Main (its default instance, as the program does) with filePath and the
''' working directory in a new temporary folder, unregistered.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder for each instance; xUnit creates one instance per test, so each test
    ''' gets its own files.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' Kept so that Dispose can restore the working directory.
    ''' </summary>
    Private ReadOnly startDir As String = Environment.CurrentDirectory
    ''' <summary>
    ''' Item file contents are written and read here as Shift_JIS.
    ''' </summary>
    Private ReadOnly sjis As Text.Encoding = Text.Encoding.GetEncoding("shift_jis")
    ''' <summary>
    ''' The last started form, which Dispose closes if it is still open.
    ''' </summary>
    Private form As frm_Main

    Public Sub New()
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        ' Setting the global filePath before any Start makes frm_Main_Load build every path under
        ' dir.
        filePath = dir
    End Sub

    Private Function Start() As frm_Main
        ' Both flags are cleared so that a test's Close runs the saves in FormClosing.
        errflg = 0
        clflg = 0
        ' My.Forms returns a new instance once the previous one is disposed, so a second Start
        ' after Close gets a fresh form that loads from the saved files.
        form = Global.SelectMemo.My.MyProject.Forms.frm_Main
        form.Show()
        Return form
    End Function

    Private Function ItemFile() As String
        ' The default item file, as frm_Main_Load builds it from filePath.
        Return IO.Path.Combine(dir, "item", "item.txt")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' errflg skips the closing saves, which could show a MsgBox after a failed test.
        errflg = 1
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
        Environment.CurrentDirectory = startDir
        ' The recursive delete removes everything the form saved.
        IO.Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub FirstStartWritesSettingsAndDefaultsAndLocksUnregisteredControls()
        Dim form = Start()

        ' Only the text before the first "=" is compared, so the keys and their order must match.
        Dim keys = IO.File.ReadAllLines(IO.Path.Combine(dir, "setting.txt")).Select(Function(l) l.Split("="c)(0))
        Assert.Equal({"File", "ItemFile", "TemplateFile", "FontFamily", "FontSize", "FontStyle", "ForeColor"}, keys)
        Assert.All({"data", "item", "template"}, Sub(d) Assert.True(IO.Directory.Exists(IO.Path.Combine(dir, d))))
        Assert.Equal("{/time} {/item1} {/item2} {/item3} {/item4} {/item5} {/item6} {/item7} {/item8}", form.txt_Template.Text)
        Assert.Equal({"項目1", "項目2", "項目3", "項目4", "項目5", "項目6", "項目7", "項目8"},
                     {form.lbl_ItemLable1.Text, form.lbl_ItemLable2.Text, form.lbl_ItemLable3.Text, form.lbl_ItemLable4.Text,
                      form.lbl_ItemLable5.Text, form.lbl_ItemLable6.Text, form.lbl_ItemLable7.Text, form.lbl_ItemLable8.Text})
        ' The form starts unregistered, so these controls must be disabled.
        Assert.All(New Control() {form.txt_Template, form.btn_TmpSave, form.txt_ItemLable1, form.txt_Item8, form.btn_ItemSave,
                                  form.txt_ItemFile, form.btn_TempFileDel, form.btn_Font_Set, form.btn_Font_Reset},
                   Sub(c) Assert.False(c.Enabled, c.Name))
    End Sub

    <Fact>
    Public Sub AddPutsTheEntryOnTopOrWithMenuItem1AtTheEnd()
        Dim form = Start()
        form.txt_Memo.Text = "old" & vbNewLine
        form.cmb_Item1.Text = "りんご"
        form.cmb_Item2.Text = "3"
        form.chk_Check0.Checked = True
        ' Worked case: with MenuItem1 off, the first entry goes above "old"; after MenuItem1 is
        ' toggled on, the second entry goes after it.
        form.btn_Add.PerformClick()
        form.cmb_Item1.Text = "みかん"
        form.MenuItem1.PerformClick()
        form.btn_Add.PerformClick()

        ' Following the default template, an entry is the date and time, item1, item2 "3", six
        ' spaces for the six empty items, then a blank line.
        Dim entry = "\d{4}/\d{2}/\d{2} \d{2}:\d{2} item 3 {6}\r\n\r\n"
        Assert.Matches("^" & entry.Replace("item", "りんご") & "old\r\n" & entry.Replace("item", "みかん") & "$", form.txt_Memo.Text)
    End Sub

    <Fact>
    Public Sub MenuItem3AddsTypedValuesToTheListAndItemFileOnce()
        Dim form = Start()
        ' With MenuItem3 on, the typed value is added once, even though Add is clicked twice.
        form.MenuItem3.PerformClick()
        form.cmb_Item1.Text = "新しい"
        form.btn_Add.PerformClick()
        form.btn_Add.PerformClick()

        Assert.Equal({"新しい"}, form.cmb_Item1.Items.Cast(Of String)())
        Assert.Single(Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(ItemFile(), sjis), "新しい"))
    End Sub

    <Fact>
    Public Sub MenuItem2KeepsTheMemoInItsFileAcrossStarts()
        Dim form = Start()
        form.MenuItem2.PerformClick()
        ' Both checks carry over to the next start, and MenuItem3 also makes the close save the
        ' items.
        form.MenuItem3.PerformClick()
        form.cmb_Item1.Text = "x"
        form.btn_Add.PerformClick()
        Dim memo = form.txt_Memo.Text
        Setting_File()
        ' The program joins paths with backslashes, so those are turned into "/" to compare with
        ' Path.Combine on a platform that uses "/".
        Assert.Equal(IO.Path.Combine(dir, "data", "data.txt"), form.txt_FileName.Text.Replace("\", "/"))
        form.Close()

        form = Start()
        Assert.True(form.MenuItem2.Checked)
        ' The memo text comes back from data/data.txt.
        Assert.Equal(memo, form.txt_Memo.Text)
    End Sub

    <Fact>
    Public Sub OptionsAndSelectionsComeBackAtTheNextStart()
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "item"))
        ' This item file gives cmb_Item1 the list "", a, b, so index 2 is "b".
        IO.File.WriteAllText(ItemFile(), "{/item1}" & vbNewLine & "a" & vbNewLine & "b" & vbNewLine)
        Dim form = Start()
        form.cmb_Item1.SelectedIndex = 2
        form.chk_Check0.Checked = True
        form.MenuItem1.PerformClick()
        ' Close stores the check states and selections for the next Start.
        form.Close()

        form = Start()
        Assert.True(form.chk_Check0.Checked)
        Assert.True(form.MenuItem1.Checked)
        Assert.False(form.MenuItem2.Checked)
        Assert.Equal("b", form.cmb_Item1.Text)
    End Sub

    <Fact>
    Public Sub AWrongKeyShowsTheRetryMessageAndStaysUnregistered()
        Dim form = Start()
        Dim dialog = Global.SelectMemo.My.MyProject.Forms.di_resuxb
        Dim retry As String = Nothing
        ' The dialog is driven from its Shown event: a wrong 16-digit key is entered, the message
        ' is captured, then ntb_resu_on closes the dialog.
        AddHandler dialog.Shown, Sub()
                                     dialog.tt_resu.Text = "1234567890123456"
                                     dialog.ntb_resu.PerformClick()
                                     retry = dialog.bl_rre.Text
                                     dialog.ntb_resu_on.PerformClick()
                                 End Sub
        form.mnu_Registration.PerformClick()

        Assert.Equal(form.mnu_Registration.Text, dialog.Text)
        ' The retry message is compared with RvStr's output for the expected text.
        Assert.Equal(RvStr("。いさだくてし力入くし正"), retry)
        ' cip() still isn't 1, so the wrong key did not register.
        Assert.NotEqual(1, cip())
    End Sub

    <Fact>
    Public Sub SettingItemReadsSectionsAndSkipsTheRest()
        Dim form = Start()
        ' Lines before the first {/item1} marker, empty lines, "<>" label lines and the unknown
        ' {/other} section with its line "x" must all stay out of the lists.
        IO.File.WriteAllText(ItemFile(), String.Join(vbNewLine, "before", "{/item1}", "<>名前", "a", "", "b",
                                                     "{/other}", "x", "{/item2}", "<>ラベル", "c"), sjis)
        Setting_Item()

        Assert.Equal({"", "a", "b"}, form.cmb_Item1.Items.Cast(Of String)())
        Assert.Equal("a" & vbNewLine & "b" & vbNewLine, form.txt_Item1.Text)
        Assert.Equal({"", "c"}, form.cmb_Item2.Items.Cast(Of String)())
        ' A missing section leaves only the empty first entry.
        Assert.Equal({""}, form.cmb_Item3.Items.Cast(Of String)())
        ' In this unregistered run, the "<>" lines leave the labels at their defaults.
        Assert.Equal({"項目1", "項目1", "項目2"}, {form.txt_ItemLable1.Text, form.lbl_ItemLable1.Text, form.lbl_ItemLable2.Text})
    End Sub

    <Fact>
    Public Sub SaveItemIsReadBackBySettingItem()
        Dim form = Start()
        form.txt_Item1.Text = "p" & vbNewLine & "q" & vbNewLine
        ' "r" has no trailing newline but still becomes an entry.
        form.txt_Item3.Text = "r"
        Save_Item()
        ' The box is cleared so that the reload shows values taken from the file.
        form.txt_Item1.Text = ""
        Setting_Item()

        Assert.Equal({"", "p", "q"}, form.cmb_Item1.Items.Cast(Of String)())
        Assert.Equal({""}, form.cmb_Item2.Items.Cast(Of String)())
        Assert.Equal({"", "r"}, form.cmb_Item3.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub SettingSaveReplacesOnlyItsOwnKeysAndDropsUnknownOnes()
        Dim form = Start()
        Dim setting = IO.Path.Combine(dir, "setting.txt")
        ' Worked case: "File" rewrites only File=, keeps ItemFile=i even though its box changed,
        ' drops Unknown=1 and keeps FontSize=9.
        IO.File.WriteAllLines(setting, {"File=old", "ItemFile=i", "Unknown=1", "FontSize=9"})
        form.txt_FileName.Text = "new"
        form.txt_ItemFile.Text = "changed"
        Setting_Save("File")

        Assert.Equal({"File=new", "ItemFile=i", "FontSize=9"}, IO.File.ReadAllLines(setting))
    End Sub
End Class
