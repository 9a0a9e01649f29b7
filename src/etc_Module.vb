''' <summary>
''' Keeps the memo form frm_Main in step with files on disk: a key=value setting file, a temporary
''' state file, an item file, a template file and the memo file itself, all read and written as
''' Shift_JIS. Loaders such as Setting_File, Setting_Item, Setting_Template, Setting_Temporary and
''' Setting_Font fill frm_Main's text boxes, combo boxes and font dialog. The matching Save_
''' routines write the same layouts back, so each reader and writer pair must agree on keys and line
''' format. Memo_Add expands the template line by line through Memo_Script using the current combo
''' texts and inserts the result into the memo. Several loaders keep stored paths, item labels, the
''' template or the font only when cip() returns 1. cip compares an 8-byte value in a file with a
''' value derived from the Windows install date read through WMI; dip writes that value, and zutser
''' checks a 16-character entry in di_resuxb before calling dip and restarting.
''' </summary>
Module etc_Module
    ''' <summary>
    ''' Application directory; the setting file, the temporary file and the default data, item and
    ''' template folders all sit under it, joined with a literal backslash.
    ''' </summary>
    Public filePath As String = My.Application.Info.DirectoryPath
    Public defaultDir As String = "data" 'デフォルトのフォルダ「data」
    Public defaultFile As String = "data.txt" 'デフォルトのファイル「data.txt」
    Public itemDir As String = "item" '項目ファイルフォルダ
    Public itemFileName As String = "item.txt" '項目ファイル
    Public templateDir As String = "template" 'テンプレートファイルフォルダ
    Public templateFileName As String = "template.txt" 'テンプレートファイル
    Public temporaryFileName As String = "temporary.txt" '一時保存ファイル
    ''' <summary>
    ''' Within this module it is only set, to 1, in zutser just before the application restarts.
    ''' </summary>
    Public clflg As Integer = 0 '終了時に保存するか確認するフラグ
    ''' <summary>
    ''' Set to 1 by the error handlers here that then call frm_Main.Close(); Load_Memo and Save_Memo
    ''' report errors without touching it.
    ''' </summary>
    Public errflg As Integer = 0 '終了時に保存処理をするのかを決めるフラグ
    Public settingFileName As String = "setting.txt" '設定ファイル

    ''' <summary>
    ''' Rewrites the setting file, replacing only the keys that belong to setmode ("File", "Item",
    ''' "Template" or "Font") with current values from frm_Main and copying every other known key
    ''' line unchanged. For example, with setmode "Item" a line "ItemFile=old.txt" becomes
    ''' "ItemFile=" plus txt_ItemFile.Text, while the "File" line is copied as read.
    ''' </summary>
    Public Sub Setting_Save(ByVal setmode As String)
        Dim line As String = ""
        Dim words() As String
        Dim write As String = ""

        Try
            '設定ファイル
            If IO.File.Exists(filePath & "\" & settingFileName) Then
                ' The whole file is read into write before the writer opens the same path, so the
                ' original content is never lost mid-read.
                Dim reader As New IO.StreamReader(filePath & "\" & settingFileName, System.Text.Encoding.GetEncoding("shift_jis"))
                Do Until reader.Peek() = -1
                    line = reader.ReadLine
                    words = line.Split("=")
                    ' Only the seven keys below are carried over; blank lines and lines with any
                    ' other key have no Case and are left out of the rewritten file.
                    Select Case words(0)
                        Case "File"
                            If setmode = "File" Then
                                write = write & "File=" & frm_Main.txt_FileName.Text & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "ItemFile"
                            If setmode = "Item" Then
                                write = write & "ItemFile=" & frm_Main.txt_ItemFile.Text & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "TemplateFile"
                            If setmode = "Template" Then
                                write = write & "TemplateFile=" & frm_Main.txt_TemplateFile.Text & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "FontFamily"
                            ' "Font" mode refreshes FontFamily, FontSize, FontStyle and ForeColor
                            ' together from font_Dialog.
                            If setmode = "Font" Then
                                write = write & "FontFamily=" & frm_Main.font_Dialog.Font.FontFamily.Name & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "FontSize"
                            If setmode = "Font" Then
                                write = write & "FontSize=" & frm_Main.font_Dialog.Font.Size.ToString & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "FontStyle"
                            If setmode = "Font" Then
                                ' Concatenating the FontStyle enum writes its numeric value, which
                                ' Setting_Font turns back into a style with CInt.
                                write = write & "FontStyle=" & frm_Main.font_Dialog.Font.Style & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                        Case "ForeColor"
                            If setmode = "Font" Then
                                ' ToHtml gives an HTML colour string that Setting_Font reads back
                                ' with ColorTranslator.FromHtml.
                                write = write & "ForeColor=" & System.Drawing.ColorTranslator.ToHtml(frm_Main.font_Dialog.Color) & vbNewLine
                            Else
                                write = write & line & vbNewLine
                            End If
                    End Select
                Loop
                reader.Close()
            End If

            ' Overwrites the file (append is False); when the setting file did not exist, write is
            ' still empty and an empty file is created, so Setting_File should have created the
            ' default file first.
            Dim srw As New IO.StreamWriter(filePath & "\" & settingFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
            srw.Write(write)
            srw.Close()
        Catch ex As Exception
            ' Any read or write failure ends the program: errflg is raised and the main form is
            ' closed.
            MsgBox("エラーが発生しました。書き込みできませんでした。", MsgBoxStyle.Critical)
            errflg = 1
            frm_Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the memo, item and template file paths. An empty value falls back to a fixed file
    ''' under filePath, and its folder is created first.
    ''' </summary>
    Public Sub Setting_File()
        Dim line As String = ""
        Dim words() As String
        Dim setStr As String = ""

        ' With a setting file present its values are applied to the form; without one a default
        ' file is written and the path text boxes are left as they are.
        If IO.File.Exists(filePath & "\" & settingFileName) Then
            Dim reader As New IO.StreamReader(filePath & "\" & settingFileName, System.Text.Encoding.GetEncoding("shift_jis"))

            Do Until (reader.Peek() = -1)
                line = reader.ReadLine
                ' Each line is split at "=", so words(1) holds the text up to a second "=", and a
                ' key line with no "=" at all makes words(1) throw; nothing in this routine
                ' catches that.
                words = line.Split("=")
                Select Case words(0)
                    'ファイル
                    Case "File"
                        If words(1) <> "" Then
                            frm_Main.txt_FileName.Text = words(1)
                        Else
                            'フォルダ生成チェック
                            If IO.Directory.Exists(filePath & "\" & defaultDir) = False Then
                                IO.Directory.CreateDirectory(filePath & "\" & defaultDir)
                            End If
                            frm_Main.txt_FileName.Text = filePath & "\" & defaultDir & "\" & defaultFile
                        End If
                    Case "ItemFile"
                        ' cip() is evaluated again for each matching line, so each call repeats
                        ' its WMI query and file read; when it is not 1 the item path text box
                        ' keeps whatever it already held.
                        If cip() = 1 Then
                            If words(1) <> "" Then
                                frm_Main.txt_ItemFile.Text = words(1)
                            Else
                                '項目フォルダ生成チェック
                                If IO.Directory.Exists(filePath & "\" & itemDir) = False Then
                                    IO.Directory.CreateDirectory(filePath & "\" & itemDir)
                                End If
                                frm_Main.txt_ItemFile.Text = filePath & "\" & itemDir & "\" & itemFileName
                            End If
                        End If
                    Case "TemplateFile"
                        If cip() = 1 Then
                            If words(1) <> "" Then
                                frm_Main.txt_TemplateFile.Text = words(1)
                            Else
                                'テンプレートフォルダ生成チェック
                                If IO.Directory.Exists(filePath & "\" & templateDir) = False Then
                                    IO.Directory.CreateDirectory(filePath & "\" & templateDir)
                                End If
                                frm_Main.txt_TemplateFile.Text = filePath & "\" & templateDir & "\" & templateFileName
                            End If
                        End If
                End Select
            Loop
            reader.Close()
        Else
            ' Fresh setting file: the three path keys are written empty, so the next Setting_File
            ' run falls back to the default folders, and the font keys take the current
            ' font_Dialog values.
            setStr &= "File=" & vbNewLine
            setStr &= "ItemFile=" & vbNewLine
            setStr &= "TemplateFile=" & vbNewLine
            setStr &= "FontFamily=" & frm_Main.font_Dialog.Font.FontFamily.Name & vbNewLine
            setStr &= "FontSize=" & frm_Main.font_Dialog.Font.Size.ToString & vbNewLine
            setStr &= "FontStyle=" & frm_Main.font_Dialog.Font.Style & vbNewLine
            setStr &= "ForeColor=" & System.Drawing.ColorTranslator.ToHtml(frm_Main.font_Dialog.Color) & vbNewLine
            ' This branch only writes the file; txt_FileName, txt_ItemFile and txt_TemplateFile
            ' are not filled until the next call finds the file.
            Dim srw As New IO.StreamWriter(filePath & "\" & settingFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
            srw.Write(setStr)
            srw.Close()
        End If
    End Sub

    '項目設定
    Public Sub Setting_Item()
        ' Loads the item file named in txt_ItemFile into the eight combo boxes, their backing text
        ' boxes and the label controls, after clearing all of them.
        If IO.File.Exists(frm_Main.txt_ItemFile.Text) Then
            Dim reader As IO.StreamReader
            Dim line As String = ""
            Dim sect As String = ""
            Try
                reader = New IO.StreamReader(frm_Main.txt_ItemFile.Text, System.Text.Encoding.GetEncoding("shift_jis"))

                'リストクリア
                frm_Main.cmb_Item1.Items.Clear()
                frm_Main.cmb_Item2.Items.Clear()
                frm_Main.cmb_Item3.Items.Clear()
                frm_Main.cmb_Item4.Items.Clear()
                frm_Main.cmb_Item5.Items.Clear()
                frm_Main.cmb_Item6.Items.Clear()
                frm_Main.cmb_Item7.Items.Clear()
                frm_Main.cmb_Item8.Items.Clear()
                'textboxクリア
                frm_Main.txt_Item1.Text = ""
                frm_Main.txt_Item2.Text = ""
                frm_Main.txt_Item3.Text = ""
                frm_Main.txt_Item4.Text = ""
                frm_Main.txt_Item5.Text = ""
                frm_Main.txt_Item6.Text = ""
                frm_Main.txt_Item7.Text = ""
                frm_Main.txt_Item8.Text = ""
                '初期値追加
                frm_Main.cmb_Item1.Items.Add("")
                frm_Main.cmb_Item2.Items.Add("")
                frm_Main.cmb_Item3.Items.Add("")
                frm_Main.cmb_Item4.Items.Add("")
                frm_Main.cmb_Item5.Items.Add("")
                frm_Main.cmb_Item6.Items.Add("")
                frm_Main.cmb_Item7.Items.Add("")
                frm_Main.cmb_Item8.Items.Add("")

                ' Line format: a section line such as "{/item3}" selects the target, a line
                ' containing "<>" sets that section's label, and any other non-blank line is one
                ' selectable value.
                Do Until reader.Peek() = -1
                    line = reader.ReadLine
                    ' Any line containing both "{/" and "}" becomes the current section, even one
                    ' that is not among the eight names; later lines then match no Case and are
                    ' dropped until the next valid section.
                    If line.IndexOf("{/") >= 0 And line.IndexOf("}") >= 0 Then
                        sect = line
                    Else
                        If line = "" Then
                            ' なにもしない
                            Continue Do
                        End If
                        ' Lines before the first section line leave sect empty, match no Case, and
                        ' are ignored.
                        Select Case sect
                            Case "{/item1}"
                                ' Every "<>" in the line is removed and the rest becomes the
                                ' label; with several label lines in one section the last one
                                ' wins.
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable1.Text = line
                                    frm_Main.lbl_ItemLable1.Text = line
                                Else
                                    ' Values go both to the combo list and, one per line, to the
                                    ' text box that Save_Item writes back.
                                    frm_Main.cmb_Item1.Items.Add(line)
                                    frm_Main.txt_Item1.Text &= line & vbNewLine
                                End If
                            Case "{/item2}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable2.Text = line
                                    frm_Main.lbl_ItemLable2.Text = line
                                Else
                                    frm_Main.cmb_Item2.Items.Add(line)
                                    frm_Main.txt_Item2.Text &= line & vbNewLine
                                End If
                            Case "{/item3}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable3.Text = line
                                    frm_Main.lbl_ItemLable3.Text = line
                                Else
                                    frm_Main.cmb_Item3.Items.Add(line)
                                    frm_Main.txt_Item3.Text &= line & vbNewLine
                                End If
                            Case "{/item4}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable4.Text = line
                                    frm_Main.lbl_ItemLable4.Text = line
                                Else
                                    frm_Main.cmb_Item4.Items.Add(line)
                                    frm_Main.txt_Item4.Text &= line & vbNewLine
                                End If
                            Case "{/item5}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable5.Text = line
                                    frm_Main.lbl_ItemLable5.Text = line
                                Else
                                    frm_Main.cmb_Item5.Items.Add(line)
                                    frm_Main.txt_Item5.Text &= line & vbNewLine
                                End If
                            Case "{/item6}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable6.Text = line
                                    frm_Main.lbl_ItemLable6.Text = line
                                Else
                                    frm_Main.cmb_Item6.Items.Add(line)
                                    frm_Main.txt_Item6.Text &= line & vbNewLine
                                End If
                            Case "{/item7}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable7.Text = line
                                    frm_Main.lbl_ItemLable7.Text = line
                                Else
                                    frm_Main.cmb_Item7.Items.Add(line)
                                    frm_Main.txt_Item7.Text &= line & vbNewLine
                                End If
                            Case "{/item8}"
                                If line.IndexOf("<>") >= 0 Then
                                    line = line.Replace("<>", "")
                                    frm_Main.txt_ItemLable8.Text = line
                                    frm_Main.lbl_ItemLable8.Text = line
                                Else
                                    frm_Main.cmb_Item8.Items.Add(line)
                                    frm_Main.txt_Item8.Text &= line & vbNewLine
                                End If
                        End Select
                    End If
                Loop
                reader.Close()

                '解除してる場合、初期値にする
                If cip() <> 1 Then
                    ' The values are still loaded, but when cip() is not 1 the label text boxes
                    ' and labels are reset to the fixed captions.
                    frm_Main.txt_ItemLable1.Text = "項目1"
                    frm_Main.txt_ItemLable2.Text = "項目2"
                    frm_Main.txt_ItemLable3.Text = "項目3"
                    frm_Main.txt_ItemLable4.Text = "項目4"
                    frm_Main.txt_ItemLable5.Text = "項目5"
                    frm_Main.txt_ItemLable6.Text = "項目6"
                    frm_Main.txt_ItemLable7.Text = "項目7"
                    frm_Main.txt_ItemLable8.Text = "項目8"
                    frm_Main.lbl_ItemLable1.Text = "項目1"
                    frm_Main.lbl_ItemLable2.Text = "項目2"
                    frm_Main.lbl_ItemLable3.Text = "項目3"
                    frm_Main.lbl_ItemLable4.Text = "項目4"
                    frm_Main.lbl_ItemLable5.Text = "項目5"
                    frm_Main.lbl_ItemLable6.Text = "項目6"
                    frm_Main.lbl_ItemLable7.Text = "項目7"
                    frm_Main.lbl_ItemLable8.Text = "項目8"
                End If
            Catch ex As Exception
                ' Read failures, including a problem with the item path, raise errflg and close
                ' the main form.
                MsgBox("EI：エラーが発生しました。読み込めませんでした。", MsgBoxStyle.Critical)
                errflg = 1
                frm_Main.Close()
            End Try
        Else
            ' Missing item file: only the label text boxes are reset, while the lbl_ labels and
            ' combo lists keep their current contents.
            frm_Main.txt_ItemLable1.Text = "項目1"
            frm_Main.txt_ItemLable2.Text = "項目2"
            frm_Main.txt_ItemLable3.Text = "項目3"
            frm_Main.txt_ItemLable4.Text = "項目4"
            frm_Main.txt_ItemLable5.Text = "項目5"
            frm_Main.txt_ItemLable6.Text = "項目6"
            frm_Main.txt_ItemLable7.Text = "項目7"
            frm_Main.txt_ItemLable8.Text = "項目8"
        End If
    End Sub

    '項目保存
    Public Sub Save_Item()
        Dim write As String
        Try
            ' Writes the layout Setting_Item reads: for each item a section line, a "<>" label
            ' line, then the text box content. For example, label "Client" and values "A" and "B"
            ' become "{/item1}", "<>Client", "A", "B".
            write = "{/item1}" & vbNewLine & "<>" & frm_Main.txt_ItemLable1.Text & vbNewLine & frm_Main.txt_Item1.Text
            '改行
            If frm_Main.txt_Item1.Text <> "" Then
                ' Value text built by Setting_Item or Add_Item already ends with a line break, so
                ' this adds a blank line, which Setting_Item skips; text typed without a trailing
                ' break still gets separated from the next section line.
                write &= vbNewLine
            End If
            write &= "{/item2}" & vbNewLine & "<>" & frm_Main.txt_ItemLable2.Text & vbNewLine & frm_Main.txt_Item2.Text
            '改行
            If frm_Main.txt_Item2.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item3}" & vbNewLine & "<>" & frm_Main.txt_ItemLable3.Text & vbNewLine & frm_Main.txt_Item3.Text
            '改行
            If frm_Main.txt_Item3.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item4}" & vbNewLine & "<>" & frm_Main.txt_ItemLable4.Text & vbNewLine & frm_Main.txt_Item4.Text
            '改行
            If frm_Main.txt_Item4.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item5}" & vbNewLine & "<>" & frm_Main.txt_ItemLable5.Text & vbNewLine & frm_Main.txt_Item5.Text
            '改行
            If frm_Main.txt_Item5.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item6}" & vbNewLine & "<>" & frm_Main.txt_ItemLable6.Text & vbNewLine & frm_Main.txt_Item6.Text
            '改行
            If frm_Main.txt_Item6.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item7}" & vbNewLine & "<>" & frm_Main.txt_ItemLable7.Text & vbNewLine & frm_Main.txt_Item7.Text
            '改行
            If frm_Main.txt_Item7.Text <> "" Then
                write &= vbNewLine
            End If
            write &= "{/item8}" & vbNewLine & "<>" & frm_Main.txt_ItemLable8.Text & vbNewLine & frm_Main.txt_Item8.Text
            '改行
            If frm_Main.txt_Item8.Text <> "" Then
                write &= vbNewLine
            End If

            ' The item file is always fully overwritten, using the path currently in txt_ItemFile.
            Dim srw As New IO.StreamWriter(frm_Main.txt_ItemFile.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
            srw.Write(write)
            srw.Close()
        Catch ex As Exception
            MsgBox("EI:エラーが発生しました。書き込みできませんでした。", MsgBoxStyle.Critical)
            errflg = 1
            frm_Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For each of the eight combos, a typed value that is not empty and not already an exact entry
    ''' is added to the list and appended as a new line to the matching text box, which Save_Item
    ''' then persists.
    ''' </summary>
    Public Sub Add_Item()
        If frm_Main.cmb_Item1.Items.Contains(frm_Main.cmb_Item1.Text) = False And frm_Main.cmb_Item1.Text <> "" Then
            frm_Main.cmb_Item1.Items.Add(frm_Main.cmb_Item1.Text)
            frm_Main.txt_Item1.Text &= frm_Main.cmb_Item1.Text & vbNewLine
        End If
        If frm_Main.cmb_Item2.Items.Contains(frm_Main.cmb_Item2.Text) = False And frm_Main.cmb_Item2.Text <> "" Then
            frm_Main.cmb_Item2.Items.Add(frm_Main.cmb_Item2.Text)
            frm_Main.txt_Item2.Text &= frm_Main.cmb_Item2.Text & vbNewLine
        End If
        If frm_Main.cmb_Item3.Items.Contains(frm_Main.cmb_Item3.Text) = False And frm_Main.cmb_Item3.Text <> "" Then
            frm_Main.cmb_Item3.Items.Add(frm_Main.cmb_Item3.Text)
            frm_Main.txt_Item3.Text &= frm_Main.cmb_Item3.Text & vbNewLine
        End If
        If frm_Main.cmb_Item4.Items.Contains(frm_Main.cmb_Item4.Text) = False And frm_Main.cmb_Item4.Text <> "" Then
            frm_Main.cmb_Item4.Items.Add(frm_Main.cmb_Item4.Text)
            frm_Main.txt_Item4.Text &= frm_Main.cmb_Item4.Text & vbNewLine
        End If
        If frm_Main.cmb_Item5.Items.Contains(frm_Main.cmb_Item5.Text) = False And frm_Main.cmb_Item5.Text <> "" Then
            frm_Main.cmb_Item5.Items.Add(frm_Main.cmb_Item5.Text)
            frm_Main.txt_Item5.Text &= frm_Main.cmb_Item5.Text & vbNewLine
        End If
        If frm_Main.cmb_Item6.Items.Contains(frm_Main.cmb_Item6.Text) = False And frm_Main.cmb_Item6.Text <> "" Then
            frm_Main.cmb_Item6.Items.Add(frm_Main.cmb_Item6.Text)
            frm_Main.txt_Item6.Text &= frm_Main.cmb_Item6.Text & vbNewLine
        End If
        If frm_Main.cmb_Item7.Items.Contains(frm_Main.cmb_Item7.Text) = False And frm_Main.cmb_Item7.Text <> "" Then
            frm_Main.cmb_Item7.Items.Add(frm_Main.cmb_Item7.Text)
            frm_Main.txt_Item7.Text &= frm_Main.cmb_Item7.Text & vbNewLine
        End If
        If frm_Main.cmb_Item8.Items.Contains(frm_Main.cmb_Item8.Text) = False And frm_Main.cmb_Item8.Text <> "" Then
            frm_Main.cmb_Item8.Items.Add(frm_Main.cmb_Item8.Text)
            frm_Main.txt_Item8.Text &= frm_Main.cmb_Item8.Text & vbNewLine
        End If
    End Sub

    Public Sub Setting_Template()
        ' The stored template is used only when cip() returns 1 and the file exists; every other
        ' case loads the built-in template through templ().
        If cip() = 1 Then
            If IO.File.Exists(frm_Main.txt_TemplateFile.Text) Then
                Try
                    Dim reader As New IO.StreamReader(frm_Main.txt_TemplateFile.Text, System.Text.Encoding.GetEncoding("shift_jis"))

                    frm_Main.txt_Template.Text = reader.ReadToEnd
                    reader.Close()
                Catch ex As Exception
                    MsgBox("ET:エラーが発生しました。読み込むファイルを正しく選択してください。", MsgBoxStyle.Critical)
                    errflg = 1
                    frm_Main.Close()
                End Try
            Else
                ' A missing template file is not an error; the default template is used silently.
                templ()
            End If
        Else
            templ()
        End If
    End Sub

    '一時保存ファイル設定
    Public Sub Setting_Temporary()
        ' Restores the check states and the combo selections saved by Save_Temporary; a missing
        ' temporary file leaves the form unchanged.
        If IO.File.Exists(filePath & "\" & temporaryFileName) Then
            Dim line As String = ""
            Try
                Dim reader As New IO.StreamReader(filePath & "\" & temporaryFileName, System.Text.Encoding.GetEncoding("shift_jis"))
                Do Until reader.Peek() = -1
                    line = reader.ReadLine
                    If line = "" Then
                        ' なにもしない
                        Continue Do
                    End If
                    'keyクラス
                    If line.IndexOf("{/Check_Time}=") >= 0 Then
                        ' The value after the key must be text that converts to Boolean, such as
                        ' "True" or "False" from Save_Temporary; anything else throws and is
                        ' caught below.
                        frm_Main.chk_Check0.Checked = line.Replace("{/Check_Time}=", "")
                    End If
                    If line.IndexOf("{/Check_Add}=") >= 0 Then
                        frm_Main.MenuItem1.Checked = line.Replace("{/Check_Add}=", "")
                    End If
                    If line.IndexOf("{/Check_MemoFile}=") >= 0 Then
                        frm_Main.MenuItem2.Checked = line.Replace("{/Check_MemoFile}=", "")
                    End If
                    If line.IndexOf("{/Check_ItemAdd}=") >= 0 Then
                        frm_Main.MenuItem3.Checked = line.Replace("{/Check_ItemAdd}=", "")
                    End If
                    'itemクラス
                    If IO.File.Exists(frm_Main.txt_ItemFile.Text) Then
                        ' This block runs for every non-blank line, not only for item lines, and
                        ' depends on Setting_Item having filled the combos first so that a stored
                        ' index points at the same entry.
                        If frm_Main.txt_Item1.Text = "" Then
                            ' With an empty value list any non-blank selection is cleared; an
                            ' index of 0 (the blank entry) is left alone.
                            If frm_Main.cmb_Item1.SelectedIndex > 0 Then
                                frm_Main.cmb_Item1.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item1}=") >= 0 Then
                                ' An index of -1 clears the selection; a number beyond the list
                                ' length throws and ends the program through the handler below.
                                frm_Main.cmb_Item1.SelectedIndex = Integer.Parse(line.Replace("{/Item1}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item2.Text = "" Then
                            If frm_Main.cmb_Item2.SelectedIndex > 0 Then
                                frm_Main.cmb_Item2.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item2}=") >= 0 Then
                                frm_Main.cmb_Item2.SelectedIndex = Integer.Parse(line.Replace("{/Item2}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item3.Text = "" Then
                            If frm_Main.cmb_Item3.SelectedIndex > 0 Then
                                frm_Main.cmb_Item3.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item3}=") >= 0 Then
                                frm_Main.cmb_Item3.SelectedIndex = Integer.Parse(line.Replace("{/Item3}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item4.Text = "" Then
                            If frm_Main.cmb_Item4.SelectedIndex > 0 Then
                                frm_Main.cmb_Item4.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item4}=") >= 0 Then
                                frm_Main.cmb_Item4.SelectedIndex = Integer.Parse(line.Replace("{/Item4}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item5.Text = "" Then
                            If frm_Main.cmb_Item5.SelectedIndex > 0 Then
                                frm_Main.cmb_Item5.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item5}=") >= 0 Then
                                frm_Main.cmb_Item5.SelectedIndex = Integer.Parse(line.Replace("{/Item5}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item6.Text = "" Then
                            If frm_Main.cmb_Item6.SelectedIndex > 0 Then
                                frm_Main.cmb_Item6.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item6}=") >= 0 Then
                                frm_Main.cmb_Item6.SelectedIndex = Integer.Parse(line.Replace("{/Item6}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item7.Text = "" Then
                            If frm_Main.cmb_Item7.SelectedIndex > 0 Then
                                frm_Main.cmb_Item7.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item7}=") >= 0 Then
                                frm_Main.cmb_Item7.SelectedIndex = Integer.Parse(line.Replace("{/Item7}=", ""))
                            End If
                        End If
                        If frm_Main.txt_Item8.Text = "" Then
                            If frm_Main.cmb_Item8.SelectedIndex > 0 Then
                                frm_Main.cmb_Item8.SelectedIndex = -1
                            End If
                        Else
                            If line.IndexOf("{/Item8}=") >= 0 Then
                                frm_Main.cmb_Item8.SelectedIndex = Integer.Parse(line.Replace("{/Item8}=", ""))
                            End If
                        End If
                    End If
                Loop
                reader.Close()
            Catch ex As Exception
                ' Any bad line, unreadable value or out-of-range index raises errflg and closes
                ' the main form.
                MsgBox("ETE:エラーが発生しました。読み込めませんでした。", MsgBoxStyle.Critical)
                errflg = 1
                frm_Main.Close()
            End Try
        End If
    End Sub

    Public Sub Save_Temporary()
        Try
            ' Check states are written with CStr, giving "True" or "False", which
            ' Setting_Temporary converts back.
            Dim write As String
            '履歴
            write = "{/Check_Time}=" & CStr(frm_Main.chk_Check0.Checked) & vbNewLine
            write += "{/Check_Add}=" & CStr(frm_Main.MenuItem1.Checked) & vbNewLine
            write += "{/Check_MemoFile}=" & CStr(frm_Main.MenuItem2.Checked) & vbNewLine
            write += "{/Check_ItemAdd}=" & CStr(frm_Main.MenuItem3.Checked) & vbNewLine

            ' Nothing at all is written, check states included, unless the item file exists; the
            ' previous temporary file then stays as it was.
            If IO.File.Exists(frm_Main.txt_ItemFile.Text) Then
                If frm_Main.txt_Item1.Text = "" Then
                    write += "{/Item1}=" & "-1" & vbNewLine
                Else
                    ' IndexOf finds the typed text among the list entries, counting the blank
                    ' entry. For example, with entries "", "Acme", "Beta" and text "Beta" the line
                    ' is "{/Item1}=2"; text not in the list gives -1.
                    write += "{/Item1}=" & CStr(frm_Main.cmb_Item1.Items.IndexOf(frm_Main.cmb_Item1.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item2.Text = "" Then
                    write += "{/Item2}=" & "-1" & vbNewLine
                Else
                    write += "{/Item2}=" & CStr(frm_Main.cmb_Item2.Items.IndexOf(frm_Main.cmb_Item2.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item3.Text = "" Then
                    write += "{/Item3}=" & "-1" & vbNewLine
                Else
                    write += "{/Item3}=" & CStr(frm_Main.cmb_Item3.Items.IndexOf(frm_Main.cmb_Item3.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item4.Text = "" Then
                    write += "{/Item4}=" & "-1" & vbNewLine
                Else
                    write += "{/Item4}=" & CStr(frm_Main.cmb_Item4.Items.IndexOf(frm_Main.cmb_Item4.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item5.Text = "" Then
                    write += "{/Item5}=" & "-1" & vbNewLine
                Else
                    write += "{/Item5}=" & CStr(frm_Main.cmb_Item5.Items.IndexOf(frm_Main.cmb_Item5.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item6.Text = "" Then
                    write += "{/Item6}=" & "-1" & vbNewLine
                Else
                    write += "{/Item6}=" & CStr(frm_Main.cmb_Item6.Items.IndexOf(frm_Main.cmb_Item6.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item7.Text = "" Then
                    write += "{/Item7}=" & "-1" & vbNewLine
                Else
                    write += "{/Item7}=" & CStr(frm_Main.cmb_Item7.Items.IndexOf(frm_Main.cmb_Item7.Text)) & vbNewLine
                End If
                If frm_Main.txt_Item8.Text = "" Then
                    write += "{/Item8}=" & "-1" & vbNewLine
                Else
                    write += "{/Item8}=" & CStr(frm_Main.cmb_Item8.Items.IndexOf(frm_Main.cmb_Item8.Text)) & vbNewLine
                End If
                ' The temporary file is replaced entirely on each save.
                Dim srw As New IO.StreamWriter(filePath & "\" & temporaryFileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                srw.Write(write)
                srw.Close()
            End If
        Catch ex As Exception
            MsgBox("ETE:エラーが発生しました。書き込みできませんでした。", MsgBoxStyle.Critical)
            errflg = 1
            frm_Main.Close()
        End Try
    End Sub

    Public Sub Load_Memo()
        Try
            ' Loads the whole memo file into txt_Memo; on failure the user is taken to the file
            ' tab to choose another path.
            Dim reader As New IO.StreamReader(frm_Main.txt_FileName.Text, System.Text.Encoding.GetEncoding("shift_jis"))
            frm_Main.txt_Memo.Text = reader.ReadToEnd
            reader.Close()
        Catch ex As IO.FileNotFoundException
            'ファイルが見つからない場合
            If MessageBox.Show("保存されているデータはありません。別のファイルを設定しますか？", "メモ読み込み", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                ' Only a missing file asks first; answering No leaves txt_Memo as it was.
                frm_Main.tabTop_Main.SelectedTab = frm_Main.tab_File
                File_Tab()

            End If
        Catch ex As Exception
            ' Other failures, such as a missing folder or a bad path, switch to the file tab and
            ' open the file chooser without asking.
            MsgBox("EL:エラーが発生しました。読み込むファイルを正しく設定してください。", MsgBoxStyle.Critical, "メモ読み込み")
            frm_Main.tabTop_Main.SelectedTab = frm_Main.tab_File
            File_Tab()
        End Try
    End Sub

    Public Sub Save_Memo()
        Try
            ' Replaces the memo file with txt_Memo's text; after a failure File_Tab only lets the
            ' user choose a path, and the memo is not saved again here.
            Dim srw As New IO.StreamWriter(frm_Main.txt_FileName.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
            srw.Write(frm_Main.txt_Memo.Text)
            srw.Close()
        Catch ex As Exception
            MsgBox("ES:エラーが発生しました。書き込みファイルを正しく選択してください。", MsgBoxStyle.Critical, "メモ書き込み")
            frm_Main.tabTop_Main.SelectedTab = frm_Main.tab_File
            File_Tab()
        End Try
    End Sub

    '追加ボタン処理
    Public Sub Memo_Add()
        ' Builds one entry from the template, each line passed through Memo_Script, then puts it
        ' at the end or the start of the memo.
        Dim rData As String = ""
        Dim txtData As String = ""
        Dim srdr As New IO.StringReader(frm_Main.txt_Template.Text)
        Do Until srdr.Peek() = -1
            rData = srdr.ReadLine
            ' Memo_Script ends each line with a line break, so txtData ends with one; the extra
            ' break added below leaves a blank line between entries.
            txtData = txtData & Memo_Script(rData)
        Loop
        srdr.Close()

        ' MenuItem1 chooses the insertion point: checked appends the entry at the end, unchecked
        ' puts it above the existing text.
        If frm_Main.MenuItem1.Checked = True Then
            frm_Main.txt_Memo.Text &= txtData & vbNewLine
        Else
            frm_Main.txt_Memo.Text = txtData & vbNewLine & frm_Main.txt_Memo.Text
        End If

        ' When MenuItem3 is checked, new combo values are added to the lists and the item file is
        ' rewritten at once.
        If frm_Main.MenuItem3.Checked = True Then
            '項目追加
            Add_Item()
            '項目ファイルへ書き込み
            Save_Item()
        End If
    End Sub

    ''' <summary>
    ''' Returns one template line with {/item1} to {/item8} replaced by the text of cmb_Item1 to
    ''' cmb_Item8, and {/time} by the current date and time when chk_Check0 is checked (by nothing
    ''' when it is not), followed by a line break.
    ''' </summary>
    Public Function Memo_Script(ByVal line As String) As String
        Dim time As String = ""
        If frm_Main.chk_Check0.Checked = True Then
            ' Now is read on each call, and Memo_Add calls this once per template line.
            time = Format(Now, "yyyy/MM/dd HH:mm")
        End If
        line = line.Replace("{/time}", time)
        ' Replacements run in order, so a combo text that itself contains a later placeholder such
        ' as "{/item2}" is replaced again by the later line.
        line = line.Replace("{/item1}", frm_Main.cmb_Item1.Text)
        line = line.Replace("{/item2}", frm_Main.cmb_Item2.Text)
        line = line.Replace("{/item3}", frm_Main.cmb_Item3.Text)
        line = line.Replace("{/item4}", frm_Main.cmb_Item4.Text)
        line = line.Replace("{/item5}", frm_Main.cmb_Item5.Text)
        line = line.Replace("{/item6}", frm_Main.cmb_Item6.Text)
        line = line.Replace("{/item7}", frm_Main.cmb_Item7.Text)
        line = line.Replace("{/item8}", frm_Main.cmb_Item8.Text)
        Return line & vbNewLine
    End Function

    '初期テンプレート
    Public Sub templ()
        ' One line holding every placeholder, separated by spaces.
        frm_Main.txt_Template.Text = "{/time} {/item1} {/item2} {/item3} {/item4} {/item5} {/item6} {/item7} {/item8}"
    End Sub

    Public Sub File_Tab()
        ' Opens the file chooser at the current memo file's folder, or at the default data folder
        ' when no file name is set, and stores the chosen path in txt_FileName.
        Dim stfolder As String = System.IO.Path.GetDirectoryName(frm_Main.txt_FileName.Text)
        Dim stfile As String = System.IO.Path.GetFileName(frm_Main.txt_FileName.Text)

        ' An empty file name means no usable memo path, so the default folder is created if needed
        ' and used as the start.
        If stfile = "" Then
            CheckMake_DefaultDir()
            frm_Main.dlg_OpenFile.InitialDirectory = filePath & "\" & defaultDir
        Else
            frm_Main.dlg_OpenFile.InitialDirectory = stfolder
        End If

        frm_Main.dlg_OpenFile.Title = "ファイルの場所を設定する"
        '最初に表示するファイル名
        frm_Main.dlg_OpenFile.FileName = stfile

        ' Only an OK result changes txt_FileName; cancelling keeps the old path.
        If frm_Main.dlg_OpenFile.ShowDialog() = DialogResult.OK Then
            frm_Main.txt_FileName.Text = frm_Main.dlg_OpenFile.FileName
            'ファイル設定保存
            Setting_Save("File")
        End If

        ' The "File" key is written again whether or not the dialog was accepted, so the setting
        ' file always ends up holding the current txt_FileName.
        Setting_Save("File")

    End Sub

    ''' <summary>
    ''' Creates the default data folder under filePath when it does not exist yet.
    ''' </summary>
    Public Sub CheckMake_DefaultDir()
        'フォルダ生成チェック
        If IO.Directory.Exists(filePath & "\" & defaultDir) = False Then
            IO.Directory.CreateDirectory(filePath & "\" & defaultDir)
        End If
    End Sub


    ''' <summary>
    ''' Writes the value cip() expects: for each Win32_OperatingSystem instance, the install date
    ''' digits reordered by slch, parsed as a Long and stored as 8 bytes.
    ''' </summary>
    Public Sub dip()
        Dim rss As String
        Dim win32 As New Management.ManagementClass("Win32_OperatingSystem")
        Dim mo As Management.ManagementObject
        Dim moc As Management.ManagementObjectCollection
        moc = win32.GetInstances()
        rss = ""
        Dim night(-1) As Byte
        ' The file name is a relative path, so it is resolved against the process's current
        ' directory, not filePath.
        Dim run As String = RvStr("nib.syseles")

        ' When the file is missing it is created and filled by pfd; the Create below truncates it
        ' again anyway.
        If IO.File.Exists(run) = False Then
            Dim fss As IO.FileStream = IO.File.Create(run)
            fss.Close()
            pfd()
        End If
        ' FileMode.Create truncates, so after the loop the file holds only the values written
        ' here.
        Dim fs As New IO.FileStream(run, IO.FileMode.Create, IO.FileAccess.Write)
        For Each mo In moc
            ' InstallDate is a CIM datetime string; cutting at "." keeps the 14 date and time
            ' digits before the fraction.
            rss = mo("InstallDate")
            rss = rss.Remove(rss.IndexOf("."))
            rss = slch(rss)
            Dim ll As Long = Long.Parse(rss)
            ' BitConverter uses the machine's byte order, the same order cip reads back with
            ' ToInt64.
            night = BitConverter.GetBytes(ll)
            fs.Write(night, 0, night.Length)
            mo.Dispose()
        Next
        moc.Dispose()
        win32.Dispose()
        fs.Close()
    End Sub

    ''' <summary>
    ''' Returns 1 when the first 8 bytes of the file equal the value derived from this machine's
    ''' install date, 2 when the file did not exist and was just created by this call, and 0
    ''' otherwise.
    ''' </summary>
    Public Function cip() As Integer
        Dim rxx As String
        Dim win32 As New Management.ManagementClass("Win32_OperatingSystem")
        Dim mo As Management.ManagementObject
        Dim moc As Management.ManagementObjectCollection
        moc = win32.GetInstances()
        rxx = ""
        Dim inin As Integer = 0
        Dim ff As String = RvStr("nib.syseles")

        If IO.File.Exists(ff) = False Then
            Dim fss As IO.FileStream = IO.File.Create(ff)
            fss.Close()
            pfd()
            ' A freshly created file holds pfd's -1, which never equals a parsed digit string, so
            ' this call returns 2.
            inin = 2
        End If

        Dim fs As New IO.FileStream(ff, IO.FileMode.Open, IO.FileAccess.Read)
        ' The buffer is sized to the whole file; an empty file gives a zero-length array, Read
        ' returns 0 and a stays 0.
        Dim bs(fs.Length - 1) As Byte
        Dim a As Int64
        ' A file shorter than 8 bytes but not empty makes ToInt64 throw, and nothing here catches
        ' it.
        If fs.Read(bs, 0, bs.Length) <> 0 Then
            a = BitConverter.ToInt64(bs, 0)
        End If
        fs.Close()
        ' A value of 0 skips the comparison, so an empty file yields 0, or 2 on the call that
        ' created it.
        If a <> 0 Then
            For Each mo In moc
                rxx = mo("InstallDate")
                rxx = rxx.Remove(rxx.IndexOf("."))
                rxx = slch(rxx)
                ' Long.Parse normalises the reordered digits, for example dropping leading zeros,
                ' and the result is stored back as text before being compared with a.
                rxx = Long.Parse(rxx)
                If rxx = a Then
                    inin = 1
                End If
                mo.Dispose()
            Next
            moc.Dispose()
            win32.Dispose()
        End If
        ' When several instances exist, any single match sets the result to 1.
        cip = inin
    End Function

    ''' <summary>
    ''' Opens di_resuxb with captions chosen by whether cip() returns 1.
    ''' </summary>
    Public Sub di_sresu()
        If cip() = 1 Then
            di_resuxb.Text = RvStr("録登スンセイラ")
            di_resuxb.bl_mes1.Text = RvStr("。すまいてし了完は録登スンセイラ")
            di_resuxb.bl_resu.Text = RvStr("ーキスンセイラ")
            di_resuxb.bl_rre.Text = ""
            di_resuxb.ntb_resu.Text = RvStr("録登")
            ' When cip() returns 1 the key caption, key box and key button are disabled; the other
            ' branch does not re-enable them.
            di_resuxb.bl_resu.Enabled = False
            di_resuxb.tt_resu.Enabled = False
            di_resuxb.ntb_resu.Enabled = False
            di_resuxb.ntb_resu_on.Text = RvStr("る戻")
            di_resuxb.ShowDialog()
        Else
            ' Same dialog with the captions for the case where cip() is not 1.
            di_resuxb.Text = RvStr("録登スンセイラ")
            di_resuxb.bl_mes1.Text = RvStr("。いさだくてし力入をーキスンセイラ")
            di_resuxb.bl_resu.Text = RvStr("ーキスンセイラ")
            di_resuxb.bl_rre.Text = ""
            di_resuxb.ntb_resu.Text = RvStr("録登")
            di_resuxb.ntb_resu_on.Text = RvStr("るす録登で後")
            di_resuxb.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Reorders a string: characters at even indexes taken from the end backwards, then those at
    ''' odd indexes taken from the end backwards. For example "012345" gives "420" then "531", so
    ''' the result is "420531".
    ''' </summary>
    Public Function slch(ByVal btStr As String) As String
        Dim slx As String = ""
        Dim slo As String = ""
        For i = btStr.Length - 1 To 0 Step -1
            If i Mod 2 = 0 Then
                slx &= btStr.Substring(i, 1)
            Else
                slo &= btStr.Substring(i, 1)
            End If
        Next
        Return slx & slo
    End Function

    ''' <summary>
    ''' Returns the string reversed; Mid is 1-based, so the loop runs from Length down to 1. For
    ''' example "abc" gives "cba".
    ''' </summary>
    Public Function RvStr(ByVal rstr As String) As String
        Dim rsss As String = ""
        For lso As Integer = rstr.Length To 1 Step -1
            rsss &= Mid(rstr, lso, 1)
        Next
        Return rsss
    End Function

    ''' <summary>
    ''' Only forwards to zutser.
    ''' </summary>
    Public Sub blitch()
        zutser()
    End Sub

    ''' <summary>
    ''' Checks the 16-character text in di_resuxb.tt_resu; when all four numeric tests pass it
    ''' writes the check file with dip, saves the user's data and restarts the application,
    ''' otherwise it shows a retry message in bl_rre.
    ''' </summary>
    Public Sub zutser()
        Dim bxz, xzb As String
        Dim xbx As Integer
        Dim znb, bzn As String
        Dim xzn As String = ""
        Dim bzx As String = ""
        Dim aso(8) As String
        Dim zso As Integer = 0
        Dim bx As Integer = 0
        bzn = di_resuxb.tt_resu.Text
        xbx = bzn.Length
        bxz = "ZYXWVUTSRQO"
        xzb = "ABCDEFGHIJK"
        Dim ss As String = ""
        ' Any length other than 16 skips every test, leaving bx at 0.
        If xbx = 16 Then
            For xb = 0 To xbx / 2 - 1
                ' Splits the text into eight two-character pairs in aso(0) to aso(7); aso(8) stays
                ' unused.
                aso(xb) = Mid(bzn, xb * 2 + 1, 2)
            Next
            For li = 0 To 7
                ' Only a pair's first character is tested; pairs 0 and 5 map their letters through
                ' xzb then bxz, pair 4 through bxz then xzb, and a letter pair at any other
                ' position is left as letters.
                If Char.IsNumber(bzn, li * 2) = False Then
                    zso += 1
                    ss = aso(li)
                    If li = 4 Then
                        ' Each letter becomes its index in the lookup string, 0 to 10, and a
                        ' letter absent from it gives -1; the two results are joined as decimal
                        ' text, so a pair can turn into more than two characters.
                        aso(li) = CStr(bxz.IndexOf(ss.Substring(0, 1)))
                        aso(li) &= CStr(xzb.IndexOf(ss.Substring(1, 1)))
                    ElseIf li = 0 Or li = 5 Then
                        aso(li) = CStr(xzb.IndexOf(ss.Substring(0, 1)))
                        aso(li) &= CStr(bxz.IndexOf(ss.Substring(1, 1)))
                    End If
                End If
            Next
            ' The tests run only when exactly three pairs start with a non-digit; each pair is
            ' parsed with Integer.Parse, which throws on any text left as letters, and nothing
            ' here catches that.
            If zso = 3 Then
                If Integer.Parse(aso(0).ToString) + Integer.Parse(aso(6).ToString) = 90 Then
                    If Integer.Parse(aso(6).ToString) Mod 16 = 0 Then
                        bx += 1
                    End If
                End If
                If Integer.Parse(aso(1).ToString) + Integer.Parse(aso(7).ToString) = 48 Then
                    If Integer.Parse(aso(1).ToString) Mod 9 = 0 Then
                        If Integer.Parse(aso(1).ToString) > 1 Then
                            bx += 1
                        End If
                    End If
                End If
                If Integer.Parse(aso(2).ToString) + Integer.Parse(aso(4).ToString) = 63 Then
                    If Integer.Parse(aso(2).ToString) Mod 10 = 0 Then
                        bx += 1
                    End If
                End If
                If Integer.Parse(aso(3).ToString) + Integer.Parse(aso(5).ToString) = 74 Then
                    If Integer.Parse(aso(5).ToString) Mod 13 = 0 Then
                        If Integer.Parse(aso(5).ToString) > 5 Then
                            bx += 1
                        End If
                    End If
                End If
            End If
        End If
        ' All four tests must have passed; each one adds 1 to bx.
        If bx = 4 Then
            Dim tmr As String = "。すまいざごうとがりあ。たしまし了完が録登スンセイラ"
            Dim tmo As String = "。いさだくてし動起再をンョシーケリプアめたの除解能機"
            Dim tmi As String = "了完録登スンセイラ"
            di_resuxb.tt_resu.Text = ""
            di_resuxb.bl_rre.Text = RvStr("。たしまし了完が録登スンセイラ")
            ' dip is written before the restart, so the new instance's cip() can find the matching
            ' value.
            dip()
            di_resuxb.Close()
            MsgBox(RvStr(tmr) & vbCrLf & RvStr(tmo), , RvStr(tmi))
            ' The memo, the items and the temporary state are saved here because
            ' Application.Restart ends this instance right after.
            clflg = 1
            If frm_Main.MenuItem2.Checked = True Then
                Save_Memo()
            End If
            If frm_Main.MenuItem3.Checked = True Then
                '項目追加
                Add_Item()
                '項目ファイルへ書き込み
                Save_Item()
            End If
            '情報の保存
            Save_Temporary()
            Application.Restart()
        Else
            ' On failure the dialog stays open with a message and the key text is kept.
            di_resuxb.bl_rre.Text = RvStr("。いさだくてし力入くし正")
        End If
    End Sub

    ''' <summary>
    ''' Disables the template editor and its buttons, every item label and value box, the item and
    ''' template file controls and the font buttons; nothing in this module enables them again.
    ''' </summary>
    Public Sub noble()
        'テンプレート不可
        frm_Main.txt_Template.Enabled = False
        frm_Main.btn_TmpSave.Enabled = False
        frm_Main.btn_TmpLoad.Enabled = False
        '項目不可
        frm_Main.txt_ItemLable1.Enabled = False
        frm_Main.txt_ItemLable2.Enabled = False
        frm_Main.txt_ItemLable3.Enabled = False
        frm_Main.txt_ItemLable4.Enabled = False
        frm_Main.txt_ItemLable5.Enabled = False
        frm_Main.txt_ItemLable6.Enabled = False
        frm_Main.txt_ItemLable7.Enabled = False
        frm_Main.txt_ItemLable8.Enabled = False
        frm_Main.txt_Item1.Enabled = False
        frm_Main.txt_Item2.Enabled = False
        frm_Main.txt_Item3.Enabled = False
        frm_Main.txt_Item4.Enabled = False
        frm_Main.txt_Item5.Enabled = False
        frm_Main.txt_Item6.Enabled = False
        frm_Main.txt_Item7.Enabled = False
        frm_Main.txt_Item8.Enabled = False
        frm_Main.btn_ItemSave.Enabled = False
        frm_Main.btn_ItemLoad.Enabled = False
        frm_Main.txt_ItemFile.Enabled = False
        frm_Main.btn_ItemFile.Enabled = False
        frm_Main.btn_ItemFileDel.Enabled = False
        '設定関係
        frm_Main.txt_TemplateFile.Enabled = False
        frm_Main.btn_TempFile.Enabled = False
        frm_Main.btn_TempFileDel.Enabled = False
        frm_Main.btn_Font_Set.Enabled = False
        frm_Main.btn_Font_Reset.Enabled = False
    End Sub

    ''' <summary>
    ''' Overwrites the check file with the 8-byte value -1, which cip never matches against a parsed
    ''' install date.
    ''' </summary>
    Public Sub pfd()
        Dim rss As Long
        Dim night(-1) As Byte
        Dim run As String = RvStr("nib.syseles")
        Dim fs As New IO.FileStream(run, IO.FileMode.Create, IO.FileAccess.Write)
        rss = -1
        night = BitConverter.GetBytes(rss)
        fs.Write(night, 0, night.Length)
        fs.Close()
    End Sub

    ''' <summary>
    ''' Applies the stored font and colour to font_Dialog, lbl_FontStatus and txt_Memo; only when
    ''' cip() returns 1 and only if FontFamily has a value.
    ''' </summary>
    Public Sub Setting_Font()
        Dim line As String = ""
        Dim words() As String
        ' Slots 0 to 3 hold family, size, style and colour text; slot 4 is not used, and an empty
        ' value leaves its slot Nothing.
        Dim write(4) As String
        If cip() = 1 Then
            Try
                If IO.File.Exists(filePath & "\" & settingFileName) Then
                    Dim reader As New IO.StreamReader(filePath & "\" & settingFileName, System.Text.Encoding.GetEncoding("shift_jis"))
                    Do Until (reader.Peek() = -1)
                        line = reader.ReadLine
                        words = line.Split("=")
                        ' Lines are split as in Setting_File, so a font key line without "="
                        ' throws here and lands in the general handler.
                        Select Case words(0)
                            Case "FontFamily"
                                If words(1) <> "" Then
                                    write(0) = words(1)
                                End If
                            Case "FontSize"
                                If words(1) <> "" Then
                                    write(1) = words(1)
                                End If
                            Case "FontStyle"
                                If words(1) <> "" Then
                                    write(2) = words(1)
                                End If
                            Case "ForeColor"
                                If words(1) <> "" Then
                                    write(3) = words(1)
                                End If
                        End Select
                    Loop
                    ' If FontFamily is set but size, style or colour is missing, parsing Nothing
                    ' throws and the general handler closes the program.
                    reader.Close()

                End If
                'フォントダイヤログの初期フォントを設定
                If write(0) <> "" Then
                    'フォントダイヤログを初期設定
                    frm_Main.font_Dialog.Font = New System.Drawing.Font(write(0), Single.Parse(write(1)), CType(CInt(write(2)), System.Drawing.FontStyle))
                    ' The colour string must be one ColorTranslator.FromHtml accepts, as written
                    ' by Setting_Save.
                    frm_Main.font_Dialog.Color = System.Drawing.ColorTranslator.FromHtml(write(3))
                    'フォントステータス
                    frm_Main.lbl_FontStatus.Font = New System.Drawing.Font(write(0), Single.Parse(write(1)), CType(CInt(write(2)), System.Drawing.FontStyle))
                    frm_Main.lbl_FontStatus.ForeColor = System.Drawing.ColorTranslator.FromHtml(write(3))
                    '現在設定されているもの
                    frm_Main.txt_Memo.Font = frm_Main.font_Dialog.Font
                    ' txt_Memo receives the font object from font_Dialog itself rather than a new
                    ' one.
                    frm_Main.txt_Memo.ForeColor = frm_Main.font_Dialog.Color
                End If
            Catch ex As IO.FileNotFoundException
                ' The message shows Yes and No buttons, but the answer is not read; the program
                ' closes either way.
                MsgBox(ex.FileName & vbNewLine & "ファイルがありません。終了します。", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "エラーによる終了")
                errflg = 1
                frm_Main.Close()
            Catch ex As Exception
                ' Any other failure, such as an unparsable size or style, also raises errflg and
                ' closes the main form.
                MsgBox("EP:エラーが発生しました。終了します。", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "エラーによる終了")
                errflg = 1
                frm_Main.Close()
            End Try
        End If
    End Sub

End Module
