Imports System.Threading
Imports System.Drawing.Drawing2D

Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Input

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class mainwindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Components added to this container are disposed when the container is disposed, so they
    ''' share its lifetime.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these buttons are declared WithEvents, any method of this class whose Handles clause
    ''' names one of them is attached when a control is assigned to the field and detached when the
    ''' field is reassigned or set to Nothing.
    ''' </summary>
    Friend WithEvents btn_drill As Calleza.my_button
    Friend WithEvents btn_left As Calleza.my_button
    Friend WithEvents btn_right As Calleza.my_button
    Friend WithEvents btn_direct As Calleza.my_button
    Friend WithEvents btn_auto As Calleza.my_button
    Friend WithEvents btn_manual As Calleza.my_button
    Friend WithEvents btn_complete As Calleza.my_button
    Friend WithEvents btn_point_find_center As Calleza.my_button
    Friend WithEvents btn_point_intersection As Calleza.my_button
    Friend WithEvents btn_point_auto As Calleza.my_button
    ''' <summary>
    ''' The order of these declarations does not by itself set which tab pages belong to TabControl1
    ''' or in what order they show; that comes from the code that creates the controls and adds
    ''' them.
    ''' </summary>
    Friend WithEvents TabControl1 As Calleza.my_Tabcontrol
    Friend WithEvents tab_prog_start As Calleza.my_Tabpage
    Friend WithEvents edt_program_start As Calleza.my_textbox
    Friend WithEvents tab_prog_end As Calleza.my_Tabpage
    Friend WithEvents tab_tool_change As Calleza.my_Tabpage
    Friend WithEvents tab_operation_start As Calleza.my_Tabpage
    ''' <summary>
    ''' This timer's Tick also runs on the UI thread, so its handler can update controls directly
    ''' without Invoke.
    ''' </summary>
    Friend WithEvents messagetimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' Being Friend, these fields can be read or replaced from any code in the same assembly, and
    ''' replacing one moves its Handles-clause handlers to the new object.
    ''' </summary>
    Friend WithEvents tab_controller As Calleza.my_Tabpage
    Friend WithEvents ud_steps_rev_x As Calleza.my_ud
    Friend WithEvents ud_acceleration_distance As Calleza.my_ud
    Friend WithEvents ud_distance_rev_x As Calleza.my_ud
    Friend WithEvents ud_spindle_delay As Calleza.my_ud
    Friend WithEvents ud_max_rpm As Calleza.my_ud
    Friend WithEvents ud_min_rpm As Calleza.my_ud
    Friend WithEvents ud_min_feed As Calleza.my_ud
    Friend WithEvents ud_max_feed_z As Calleza.my_ud
    Friend WithEvents ud_max_feed_y As Calleza.my_ud
    Friend WithEvents ud_max_feed_x As Calleza.my_ud
    Friend WithEvents btn_apply As Calleza.my_button
    ''' <summary>
    ''' TabControl2 is a second my_Tabcontrol field, separate from TabControl1; these declarations
    ''' alone do not tie the tab_controller_ pages around it to either control.
    ''' </summary>
    Friend WithEvents TabControl2 As Calleza.my_Tabcontrol
    Friend WithEvents tab_controller_basics As Calleza.my_Tabpage
    Friend WithEvents tab_controller_spindle As Calleza.my_Tabpage
    Friend WithEvents tab_controller_keyboard As Calleza.my_Tabpage
    Friend WithEvents ud_clearance_plane As Calleza.my_ud
    ''' <summary>
    ''' The edt_key_ fields do not share one type. Numbers 00 to 09 and 15 to 19 are my_textbox,
    ''' while 10 to 14 are my_lbltext. Code that treats them as one series must handle both types.
    ''' </summary>
    Friend WithEvents edt_key_09 As Calleza.my_textbox
    ''' <summary>
    ''' The edt_key_ fields are declared out of number order, so code that needs them in key order
    ''' must sort by name or number rather than rely on declaration order.
    ''' </summary>
    Friend WithEvents edt_key_08 As Calleza.my_textbox
    Friend WithEvents edt_key_01 As Calleza.my_textbox
    Friend WithEvents edt_key_00 As Calleza.my_textbox
    Friend WithEvents edt_key_07 As Calleza.my_textbox
    Friend WithEvents edt_key_06 As Calleza.my_textbox
    Friend WithEvents edt_key_05 As Calleza.my_textbox
    Friend WithEvents edt_key_04 As Calleza.my_textbox
    Friend WithEvents edt_key_03 As Calleza.my_textbox
    Friend WithEvents edt_key_02 As Calleza.my_textbox
    Friend WithEvents lst_ports As Calleza.my_dropdown
    Friend WithEvents ct_cncstatus As Calleza.my_colortext
    ''' <summary>
    ''' Together with components and messagetimer, this separator is one of only three fields here
    ''' with a standard framework type; the menu entries next to it are my_MenuItem.
    ''' </summary>
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_tool_list As Calleza.my_MenuItem
    Friend WithEvents mnu_controller As Calleza.my_MenuItem
    Friend WithEvents mnu_machine As Calleza.my_MenuItem
    Friend WithEvents mnu_machine_return As Calleza.my_MenuItem
    Friend WithEvents tab_controller_gamepad As Calleza.my_Tabpage
    Friend WithEvents tab_controller_webcam As Calleza.my_Tabpage
    Friend WithEvents btn_search As Calleza.my_button
    ''' <summary>
    ''' The four border fields are declared bottom, top, right, left; as with the other fields, this
    ''' order carries no meaning for layout or event wiring.
    ''' </summary>
    Friend WithEvents ud_border_bottom As Calleza.my_ud
    Friend WithEvents ud_border_top As Calleza.my_ud
    Friend WithEvents ud_border_right As Calleza.my_ud
    Friend WithEvents ud_border_left As Calleza.my_ud

End Class
