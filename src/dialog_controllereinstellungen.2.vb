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
