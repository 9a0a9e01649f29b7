<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class di_resuxb
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.bl_mes1 = New System.Windows.Forms.Label()
        Me.bl_resu = New System.Windows.Forms.Label()
        Me.tt_resu = New System.Windows.Forms.TextBox()
        Me.bl_rre = New System.Windows.Forms.Label()
        Me.ntb_resu = New System.Windows.Forms.Button()
        Me.ntb_resu_on = New System.Windows.Forms.Button()
        '
        'bl_mes1
        '
        Me.bl_mes1.Location = New System.Drawing.Point(12, 12)
        Me.bl_mes1.Name = "bl_mes1"
        Me.bl_mes1.Size = New System.Drawing.Size(360, 20)
        '
        'bl_resu
        '
        Me.bl_resu.Location = New System.Drawing.Point(12, 44)
        Me.bl_resu.Name = "bl_resu"
        Me.bl_resu.Size = New System.Drawing.Size(100, 20)
        '
        'tt_resu
        '
        Me.tt_resu.Location = New System.Drawing.Point(118, 41)
        Me.tt_resu.Name = "tt_resu"
        Me.tt_resu.Size = New System.Drawing.Size(254, 20)
        '
        'bl_rre
        '
        Me.bl_rre.Location = New System.Drawing.Point(12, 72)
        Me.bl_rre.Name = "bl_rre"
        Me.bl_rre.Size = New System.Drawing.Size(360, 20)
        '
        'ntb_resu
        '
        Me.ntb_resu.Location = New System.Drawing.Point(176, 100)
        Me.ntb_resu.Name = "ntb_resu"
        Me.ntb_resu.Size = New System.Drawing.Size(90, 23)
        '
        'ntb_resu_on
        '
        Me.ntb_resu_on.Location = New System.Drawing.Point(272, 100)
        Me.ntb_resu_on.Name = "ntb_resu_on"
        Me.ntb_resu_on.Size = New System.Drawing.Size(100, 23)
        '
        'di_resuxb
        '
        Me.ClientSize = New System.Drawing.Size(384, 135)
        Me.Controls.Add(Me.bl_mes1)
        Me.Controls.Add(Me.bl_resu)
        Me.Controls.Add(Me.tt_resu)
        Me.Controls.Add(Me.bl_rre)
        Me.Controls.Add(Me.ntb_resu)
        Me.Controls.Add(Me.ntb_resu_on)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "di_resuxb"
    End Sub

    Friend WithEvents bl_mes1 As System.Windows.Forms.Label
    Friend WithEvents bl_resu As System.Windows.Forms.Label
    Friend WithEvents tt_resu As System.Windows.Forms.TextBox
    Friend WithEvents bl_rre As System.Windows.Forms.Label
    Friend WithEvents ntb_resu As System.Windows.Forms.Button
    Friend WithEvents ntb_resu_on As System.Windows.Forms.Button
End Class
