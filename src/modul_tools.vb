''' <summary>
''' Per-property settings for tool entries, stored in tp and indexed by e_tp: the unit used for
''' display and input, the allowed range, whether the value is text and the default.
''' init_te_properties_and_presets fills the table and must run before code reads its limits or
''' defaults.
''' </summary>
Public Module modul_tools
#Region "Grunddefinitionen"

    Public tp(15) As s_tp
    Sub set_te_property(ByVal eigenschaft As e_tp, ByVal unit As units.einheit, ByVal min As Double, ByVal max As Double, ByVal is_str As Boolean, ByVal standard As Double)
        ' tp is indexed by the e_tp value, so eigenschaft must lie within 0 to 15.
        With tp(eigenschaft)
            .unit = unit
            .min = min
            .max = max
            .is_str = is_str
            .standard = standard
        End With
    End Sub


    Sub init_te_properties_and_presets()   'Message_Noinfo
        ' Text properties such as guid and name carry zero range and default, since they take no
        ' number.
        set_te_property(e_tp.guid, units.einheit.without, 0, 0, True, 0)
        set_te_property(e_tp.number, units.einheit.int, 0, 1000000, False, 0)
        set_te_property(e_tp.name, units.einheit.without, 0, 0, True, 0)
        ' Diameter in the current length unit, from 0.1 to 1000, default 3.
        set_te_property(e_tp.diameter, units.einheit.length, 0.1, 1000, False, 3)
        ' The default 180 equals the upper limit.
        set_te_property(e_tp.tip_angle, units.einheit.grad, 10, 180, False, 180)
        set_te_property(e_tp.edge_radius, units.einheit.length, 0, 1000, False, 0)
        set_te_property(e_tp.depth_per_pass, units.einheit.length, 0.1, 1000, False, 1)
        set_te_property(e_tp.plunge_angle, units.einheit.grad, 1, 90, False, 90)
        set_te_property(e_tp.feedrate, units.einheit.feed, 0.1, 10000, False, 600)
        set_te_property(e_tp.plunge_feedrate, units.einheit.feed, 0.1, 10000, False, 300)
        set_te_property(e_tp.rpm, units.einheit.rpm, 1, 1000000, False, 24000)
        ' Stepover as a percentage of the diameter, from 0.5 to 95, default 75.
        set_te_property(e_tp.stepover, units.einheit.prozent, 0.5, 95, False, 75)
        set_te_property(e_tp.loop_stepover, units.einheit.prozent, 0, 100, False, 0)
        set_te_property(e_tp.loop_width, units.einheit.prozent, 10, 200, False, 50)
        ' Oscillation is a length, not a percentage like the two loop values above, limited to 0.2
        ' with default 0.05.
        set_te_property(e_tp.loop_oscillation, units.einheit.length, 0, 0.2, False, 0.05)
    End Sub
#End Region
End Module
