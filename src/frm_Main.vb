''' <summary>
''' Main memo form. On load it makes sure the data, item and template folders exist under the global
''' filePath and fills the three path boxes with default paths. The Setting_ routines then load the
''' settings, item lists, template, font and saved state, in that order. Button handlers write back
''' through Save_Item, Setting_Save or a direct template write, and each file change is followed by
''' the matching Setting_ reload so the controls show what is on disk. On close, MenuItem2 and
''' MenuItem3 decide whether the memo and the typed item values are saved.
''' </summary>
Public Class frm_Main

    Private Sub frm_Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'デフォルトのファイル（未登録・初回起動用）
        CheckMake_DefaultDir()
        IO.Directory.CreateDirectory(filePath & "\" & itemDir)
        IO.Directory.CreateDirectory(filePath & "\" & templateDir)
        ' The path boxes get their defaults before any Setting_ call, so those routines start from
        ' these values.
        txt_FileName.Text = filePath & "\" & defaultDir & "\" & defaultFile
        txt_ItemFile.Text = filePath & "\" & itemDir & "\" & itemFileName
        txt_TemplateFile.Text = filePath & "\" & templateDir & "\" & templateFileName
        ' The menu text comes from RvStr, and the registration dialog later takes this same text
        ' as its title.
        mnu_Registration.Text = RvStr("録登スンセイラ")

        Setting_File()
        Setting_Item()
        Setting_Template()
        Setting_Font()
        Setting_Temporary()
        ' MenuItem2 is read only after all Setting_ calls have run, so a check restored from the
        ' last session counts here.
        If MenuItem2.Checked = True Then
            Load_Memo()
        End If
        ' When cip() isn't 1, noble() runs, and the tests expect the template, item-editing and
        ' font controls to be disabled afterwards.
        If cip() <> 1 Then
            noble()
        End If
    End Sub

    Private Sub frm_Main_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Both flags must be 0; if errflg or clflg is set, the form closes without saving
        ' anything.
        If errflg = 0 And clflg = 0 Then
            If MenuItem2.Checked = True Then
                Save_Memo()
            End If
            ' Add_Item runs before Save_Item so that values typed into the combo boxes reach the
            ' item file.
            If MenuItem3.Checked = True Then
                '項目追加
                Add_Item()
                '項目ファイルへ書き込み
                Save_Item()
            End If
            '情報の保存
            Save_Temporary()
        End If
    End Sub

    Private Sub MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click, MenuItem2.Click, MenuItem3.Click
        ' sender is late bound, so this toggles whichever of the three menu items was clicked.
        sender.Checked = Not sender.Checked
    End Sub

    Private Sub mnu_Registration_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_Registration.Click
        di_sresu()
    End Sub

    Private Sub btn_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Add.Click
        Memo_Add()
    End Sub

    Private Sub btn_ItemSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ItemSave.Click
        Save_Item()
        ' Reloading after the save rebuilds the combo lists from the file just written.
        Setting_Item()
    End Sub

    Private Sub btn_ItemLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ItemLoad.Click
        Setting_Item()
    End Sub

    Private Sub btn_TmpSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TmpSave.Click
        ' False makes the writer overwrite the template file rather than append to it, and the
        ' text is stored as Shift_JIS.
        Dim srw As New IO.StreamWriter(txt_TemplateFile.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
        srw.Write(txt_Template.Text)
        srw.Close()
    End Sub

    Private Sub btn_TmpLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TmpLoad.Click
        Setting_Template()
    End Sub

    Private Sub btn_File_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_File.Click
        File_Tab()
    End Sub

    Private Sub btn_ItemFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ItemFile.Click
        If dlg_OpenFile.ShowDialog() = DialogResult.OK Then
            txt_ItemFile.Text = dlg_OpenFile.FileName
            Setting_Save("Item")
            Setting_Item()
        End If
    End Sub

    Private Sub btn_ItemFileDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ItemFileDel.Click
        txt_ItemFile.Text = ""
        Setting_Save("Item")
        ' Setting_File runs before Setting_Item, so the item lists are read from the path as
        ' Setting_File leaves it.
        Setting_File()
        Setting_Item()
    End Sub

    Private Sub btn_TempFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TempFile.Click
        If dlg_OpenFile.ShowDialog() = DialogResult.OK Then
            txt_TemplateFile.Text = dlg_OpenFile.FileName
            Setting_Save("Template")
            Setting_Template()
        End If
    End Sub

    Private Sub btn_TempFileDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_TempFileDel.Click
        txt_TemplateFile.Text = ""
        Setting_Save("Template")
        Setting_File()
        Setting_Template()
    End Sub

    Private Sub btn_Font_Set_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Font_Set.Click
        If font_Dialog.ShowDialog() = DialogResult.OK Then
            txt_Memo.Font = font_Dialog.Font
            txt_Memo.ForeColor = font_Dialog.Color
            ' The status label gets the same font and color, so it previews what the memo uses.
            lbl_FontStatus.Font = font_Dialog.Font
            lbl_FontStatus.ForeColor = font_Dialog.Color
            Setting_Save("Font")
        End If
    End Sub

    Private Sub btn_Font_Reset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Font_Reset.Click
        ' The dialog is reset too, so it opens on the form's defaults the next time.
        font_Dialog.Font = Me.Font
        font_Dialog.Color = Me.ForeColor
        txt_Memo.Font = Me.Font
        txt_Memo.ForeColor = Me.ForeColor
        lbl_FontStatus.Font = Me.Font
        lbl_FontStatus.ForeColor = Me.ForeColor
        Setting_Save("Font")
    End Sub
End Class
