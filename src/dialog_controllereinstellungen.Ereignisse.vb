Partial Public Class dialog_controllereinstellungen
	Inherits my_dialog

	Dim Max_Inputs As Integer = 8
	''' <summary>
	''' Upper bound, not count: nine boxes, indices 0 to 8. Keep Max_Inputs above, since field
	''' initializers run in order.
	''' </summary>
	Dim Input_Tickboxes(Max_Inputs) As my_tickbox

	Friend WithEvents t_Inputstatus As New Timer

	Dim Max_Outputs As Integer = 8
	Dim Ext_Tickboxes(15) As my_tickbox

	Dim ADC_Slider(4) As my_scrl


	Dim B1 As Integer = 190
	Dim X1 As Integer = 200
	Dim XR As Integer = 800

	Public Sub New()
		InitializeComponent()
	End Sub

	'''<summary>
	''' Clean up any resources being used.
	'''</summary>
	'''<param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' In Finally so the base dialog is disposed even if components throw.
			MyBase.Dispose(disposing)
		End Try
	End Sub

End Class

Partial Public Class dialog_controllereinstellungen

	''' <summary>
	''' The controller reads its settings from the main window's controller tab (get_config,
	''' create_hex, config_dirbits), so the dialog shows those values and writes every change back
	''' to the control of the same name there (or its old counterpart), then reloads the controller.
	''' </summary>
	Function mainwindow_control(ByVal name As String) As Control
		Select Case name
			Case "ud_gamepad_f1" : name = "ud_gamepad_speed1"
			Case "ud_gamepad_f2" : name = "ud_gamepad_speed2"
			Case "chk_gamepad_enabled" : name = "chk_gamepad"
		End Select
		Dim gefunden() As Control = mainwindow.Controls.Find(name, True)
		If gefunden.Length = 0 Then Return Nothing
		Return gefunden(0)
	End Function

	Function settings_controls() As Control()
		Return {ud_steps_rev_x, ud_steps_rev_y, ud_steps_rev_z, ud_distance_rev_x, ud_distance_rev_y, ud_distance_rev_z, ud_acceleration_distance,
			ud_max_feed_x, ud_max_feed_y, ud_max_feed_z, ud_min_feed, ud_gamepad_f1, ud_gamepad_f2}
	End Function

	Private Sub dialog_controllereinstellungen_Load(sender As Object, e As EventArgs) Handles Me.Load
		For Each c As Object In settings_controls()
			Dim m As Object = mainwindow_control(c.Name)
			If m IsNot Nothing Then c.value = m.value
		Next
		For Each c As Object In {chk_invert_x, chk_invert_y, chk_invert_z, chk_gamepad_enabled}
			Dim m As Object = mainwindow_control(c.Name)
			If m IsNot Nothing Then c.checked = m.checked
		Next
		lst_ports.clear()
		For Each portname As String In System.IO.Ports.SerialPort.GetPortNames
			lst_ports.add(portname, 0, "")
		Next
		lst_ports.Text = controller.port
		' The boards under the names lst_controller_changed looks up.
		lst_controller.clear()
		For Each h As c_Hardwareinfo In New c_Hardwareliste().Items
			lst_controller.add(iftrue(computer_deutsch(), h.Name_DE, h.Name_EN), h, "", CInt(h.Firmware))
		Next
		For i = 0 To 19
			Controls.Find("edt_key_" & Format(i, "00"), True)(0).Text = controller.tasten(i).ToString
		Next
	End Sub

	Private Sub settings_value_changed(info As eventinfo) Handles ud_steps_rev_x.changed, ud_steps_rev_y.changed, ud_steps_rev_z.changed,
			ud_distance_rev_x.changed, ud_distance_rev_y.changed, ud_distance_rev_z.changed, ud_acceleration_distance.changed,
			ud_max_feed_x.changed, ud_max_feed_y.changed, ud_max_feed_z.changed, ud_min_feed.changed, ud_gamepad_f1.changed, ud_gamepad_f2.changed
		Dim m As Object = mainwindow_control(info.sender.Name)
		If m IsNot Nothing Then m.value = info.sender.value
		controller.get_config()
	End Sub

	Private Sub invert_changed(info As eventinfo) Handles chk_invert_x.Changed, chk_invert_y.Changed, chk_invert_z.Changed
		Dim m As Object = mainwindow_control(info.sender.Name)
		If m IsNot Nothing Then m.checked = info.sender.checked
		controller.config_dirbits()
	End Sub

	''' <summary>
	''' The Calleza firmware has no enable output to invert; the box only keeps its value for GRBL
	''' boards, whose settings the program does not send.
	''' </summary>
	Private Sub chk_invert_grbl_enable_Changed(info As eventinfo) Handles chk_invert_grbl_enable.Changed
	End Sub

	''' <summary>
	''' Apply, open, save, restore and the gamepad box do what the main window's controller tab does
	''' (cnc_settings_changed) with this dialog's port and gamepad choice; open and restore then show
	''' the new values here.
	''' </summary>
	Private Sub buttons_changed(info As eventinfo) Handles btn_apply.changed, btn_cnc_open.changed, btn_cnc_save.changed, btn_controller_restore.changed, btn_ok.changed, chk_gamepad_enabled.Changed
		Select Case info.controltag
			Case "ok"
				Me.Close()
				Exit Sub
			Case "apply"
				mainwindow.lst_ports.Text = lst_ports.Text
			Case "gamepad"
				mainwindow.chk_gamepad.checked = chk_gamepad_enabled.checked
		End Select
		mainwindow.cnc_settings_changed(info)
		chk_gamepad_enabled.checked = mainwindow.chk_gamepad.checked
		If info.controltag = "open" OrElse info.controltag = "restore" Then dialog_controllereinstellungen_Load(Me, EventArgs.Empty)
	End Sub

	''' <summary>
	''' Picking a board sets the main window's pin layout to the board's firmware.
	''' </summary>
	Private Sub lst_controller_changed(info As eventinfo) Handles lst_controller.changed
		Dim liste As New c_Hardwareliste
		liste.Hardware = info.text
		If liste.Selected.Firmware <> e_fw.none Then
			mainwindow.lst_pin_layout.set_index(CInt(liste.Selected.Firmware))
			mainwindow.explain_controller_layout(True)
		End If
	End Sub

End Class
