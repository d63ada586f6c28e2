Imports System.Threading
Imports System.IO.Ports
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dialog_controllereinstellungen
    Inherits my_dialog

    ''' <summary>
    ''' Container the Windows Forms designer uses for non-visual components created with the form,
    ''' such as timers.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents, like each control field here, so a method of this partial class whose
    ''' Handles clause names the field is bound to whatever control instance is assigned to it.
    ''' Assigning a new instance moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents lbl_input_status As Calleza.my_label_senkrecht
    Friend WithEvents lbl_input_function As Calleza.my_Label
    Friend WithEvents lbl_input_name As Calleza.my_Label
    Friend WithEvents tab_controller_outputs As my_Tabpage
    ''' <summary>
    ''' Uses the same umlaut identifiers as the other tool-length sensor fields, so the same
    ''' encoding rule applies.
    ''' </summary>
    Friend WithEvents ud_längensensor_fixed_Z As my_ud
    ''' <summary>
    ''' The name pairs this field with ud_längensensor_fixed_Z, but these declarations do not link
    ''' the two controls. Any coupling between them has to be coded separately.
    ''' </summary>
    Friend WithEvents chk_längensensor_fixed_Z As my_checkbox
    Friend WithEvents chk_längensensor_fixpos As my_checkbox
    Friend WithEvents tab_controller_misc As my_Tabpage
    Friend WithEvents ud_back_up_distance As my_ud
    Friend WithEvents chk_park_home As my_checkbox
    Friend WithEvents tab_controls As my_Tabpage
    Friend WithEvents chk_keyboard As my_checkbox
    Friend WithEvents chk_ref_nullen As my_checkbox
    Friend WithEvents chk_schrittverlust As my_checkbox
    Friend WithEvents chk_touchmode As my_checkbox
    Friend WithEvents chk_spindle_invert As my_checkbox
    Friend WithEvents ud_surface_speed As my_ud
    Friend WithEvents chk_auto_home As my_checkbox
    ''' <summary>
    ''' Some fields qualify their type with Calleza and others do not. The two forms name the same
    ''' type only if the bare names resolve to the Calleza types through the enclosing namespace or
    ''' imports.
    ''' </summary>
    Friend WithEvents chk_park_start As Calleza.my_checkbox
    Friend WithEvents chk_park_unterbrechung As Calleza.my_checkbox
    Friend WithEvents chk_park_ende As Calleza.my_checkbox
    Friend WithEvents ud_pulselength As my_ud
    Friend WithEvents lst_pwm_prescaler As my_dropdown
    Friend WithEvents tab_controller_webcam As my_Tabpage
    Friend WithEvents edt_webcam_prog As my_lbltext
    Friend WithEvents ct_webcam As my_colortext
    Friend WithEvents ud_webcam_offset_y As Calleza.my_ud
    Friend WithEvents ud_webcam_offset_x As Calleza.my_ud
    ''' <summary>
    ''' The four webcam margin values are separate fields numbered 0 to 3, not an array, so code
    ''' that reads them must name each field.
    ''' </summary>
    Friend WithEvents ud_webcam_rand_3 As Calleza.my_ud
    Friend WithEvents ud_webcam_rand_2 As Calleza.my_ud
    Friend WithEvents ud_webcam_rand_1 As Calleza.my_ud
    Friend WithEvents ud_webcam_rand_0 As Calleza.my_ud
    Friend WithEvents btn_search As Calleza.my_button
    Friend WithEvents chk_gamepad_singleaxis As Calleza.my_checkbox
    Friend WithEvents ud_gamepad_sensitivity As my_ud
    Friend WithEvents chk_webcam_align As my_checkbox
    Friend WithEvents chk_gamepad_beep As Calleza.my_checkbox
    Friend WithEvents ud_gamepad_expo As Calleza.my_ud
    Friend WithEvents ud_pwm_min As Calleza.my_ud
    Friend WithEvents ud_pwm_max As Calleza.my_ud
    Friend WithEvents lst_spindel_preset As Calleza.my_dropdown
    ''' <summary>
    ''' Clicks on either position button reach handlers attached by a Handles clause or by
    ''' AddHandler.
    ''' </summary>
    Friend WithEvents btn_parkpos As Calleza.my_button
    Friend WithEvents btn_toolchangepos As Calleza.my_button

End Class
