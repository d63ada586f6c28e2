''' <summary>
''' Holds the settings of one machining pass. A new instance is a preview, and update turns it into
''' a real pass by reading diameter, edge radius, tip angle and depth per pass for the named tool.
''' It also turns the stepover percentage into a length.
''' </summary>
Public Class c_arbeitsgang
    Public preview As Boolean = True
    Public roughing As Boolean = False
    Public exec As Boolean = False
    Public tool As String = ""
    Public durchmesser As Double = 0
    Public r_edge As Double = 0
    Public gravierfräser As Boolean = False
    Public gravierfräserabsatz As Double = 0
    Public Schrittweite As Double = 0
    Public intschrittweite As Integer = 0
    Public tiefenzustellung As Double = 0
    Public aufmass As Double = 0
    Public Strategie As stl_strategie = stl_strategie.x
    Public precision As Double = 0
    Public strict As Boolean = False
    Public depthlimit As Double = 0

    Public Sub New()
    End Sub

    Public Sub New(precision As Double)
        Me.precision = precision
    End Sub

    Public Sub update(roughing As Boolean, exec As Boolean, tool As String, stepover As Double,
                      aufmass As Double, precision As Double, streng As Boolean, depthlimit As Double)
        ' With strategy z the stepover percentage is limited to 0 to 45.
        If Strategie = stl_strategie.z Then stepover = limit(stepover, 0, 45)
        preview = False
        Me.roughing = roughing
        Me.exec = exec
        Me.tool = tool
        durchmesser = tools.g(e_tp.diameter, tool)
        r_edge = tools.g(e_tp.edge_radius, tool)
        ' Any tip angle other than 180 marks an engraving cutter.
        gravierfräser = tools.g(e_tp.tip_angle, tool) <> 180
        gravierfräserabsatz = tools.r2z(tool, durchmesser / 2)
        ' This is a percentage of the diameter, so 40 on a 6 mm tool gives 2.4 mm.
        Schrittweite = stepover / 100 * durchmesser
        ' Matches the precision set below: at least two cells; 2.4 mm at 0.1 gives 24 cells.
        intschrittweite = Math.Max(Schrittweite / precision, 2)
        tiefenzustellung = tools.g(e_tp.depth_per_pass, tool)
        Me.aufmass = aufmass
        ' The grid step is capped at half the stepover, so 0.1 with a 0.1 mm stepover becomes
        ' 0.05.
        Me.precision = smaller(precision, Schrittweite / 2)
        strict = streng
        Me.depthlimit = depthlimit
    End Sub

    Public Function berechnungsdurchmesser() As Double
        ' The allowance counts on both sides, so 6 mm with 0.2 gives 6.4.
        Return durchmesser + 2 * aufmass
    End Function

    Public Function r_calc() As Double
        Return berechnungsdurchmesser() / 2
    End Function
End Class
