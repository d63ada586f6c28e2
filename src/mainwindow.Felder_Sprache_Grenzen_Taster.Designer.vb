Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents ud_speed_5 As Calleza.my_ud
    Friend WithEvents ud_speed_3 As Calleza.my_ud
    Friend WithEvents ud_speed_2 As Calleza.my_ud
    Friend WithEvents pic_manual_move As System.Windows.Forms.PictureBox
    Friend WithEvents SchriftEinlesenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchriftExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_save_languagefile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_change_language_id As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_delete_language_id As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_update As Calleza.my_MenuItem
    Friend WithEvents lst_baselanguage As Calleza.my_dropdown
    Friend WithEvents ud_gamepad_speed2 As Calleza.my_ud
    Friend WithEvents ud_gamepad_speed1 As Calleza.my_ud
    Friend WithEvents tab_controller_softlimits As Calleza.my_Tabpage
    Friend WithEvents tab_controller_tool_probe As Calleza.my_Tabpage
    Friend WithEvents chk_arbeitsraum As Calleza.my_checkbox
    Friend WithEvents ud_f_ref2 As Calleza.my_ud
    Friend WithEvents ud_f_ref1 As Calleza.my_ud
    Friend WithEvents ud_limit_bremsstrecke As Calleza.my_ud
    Friend WithEvents ud_limit_z As Calleza.my_ud
    Friend WithEvents ud_limit_y As Calleza.my_ud
    Friend WithEvents ud_limit_x As Calleza.my_ud
    Friend WithEvents ud_probe_distance As Calleza.my_ud
    Friend WithEvents ud_probe_speed As Calleza.my_ud
    Friend WithEvents tab_controller_tastblock As Calleza.my_Tabpage
    Friend WithEvents ud_tastblock_rand As Calleza.my_ud
    Friend WithEvents ud_tastblock_z As Calleza.my_ud
    Friend WithEvents ud_tastblock_y As Calleza.my_ud
    Friend WithEvents ud_tastblock_x As Calleza.my_ud
    Friend WithEvents ud_tastblock_speed As Calleza.my_ud
    Friend WithEvents ud_tastblock_winkelmessabstand As Calleza.my_ud
    Friend WithEvents ud_probe_back_off As Calleza.my_ud
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_items_ausblenden As Calleza.my_MenuItem
    Friend WithEvents mnu_items_einblenden As Calleza.my_MenuItem
    Friend WithEvents mn2_items_ausblenden As Calleza.my_MenuItem
    Friend WithEvents mn2_items_einblenden As Calleza.my_MenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
