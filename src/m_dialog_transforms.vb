''' <summary>
''' Copies a position, angle and scale into the default dialog_transforms form's inputs, and sets
''' its two copy inputs only when asked.
''' </summary>
Public Module m_dialog_transforms
    Public Sub set_transformvalues(x As Double, y As Double, a As Double, s As Double, Optional ax As Integer = -1, Optional ay As Integer = -1)
        My.Forms.dialog_transforms.ud_transform_x.value = x
        My.Forms.dialog_transforms.ud_transform_y.value = y
        My.Forms.dialog_transforms.ud_transform_angle.value = a
        My.Forms.dialog_transforms.ud_transform_scale.value = s
        ' Since -1 means "leave unchanged", omitting ax or ay keeps the current copy value, and -1
        ' itself can never be set.
        If ax <> -1 Then My.Forms.dialog_transforms.ud_transform_copy_x.value = ax
        If ay <> -1 Then My.Forms.dialog_transforms.ud_transform_copy_y.value = ay
    End Sub
End Module
