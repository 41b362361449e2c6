''' <summary>
''' Checks that the "Ign. Map #1" series follows edits of map 1's rpm and angle up-downs. Points at
''' 0 and at the axis maximum of 8000 repeat the first and last angles.
''' </summary>
Public Class ChartTests

    <Fact>
    Public Sub ChartFollowsAnEditOfMapOne()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   SetFields(1)
                   ' Map 1 now has 7 points, 1500 to 7500 rpm; map 2 has 5, ending at 6800 rpm.

                   f.Ign1Rpm.Rpm(3).Value = 3000
                   ' Point 7 is the last of map 1's seven points, so the closing point at 8000
                   ' also takes 33.3.
                   f.Ign1Angle.Angle(7).Value = 33.3D

                   Dim points = f.ChartIgnMap.Series("Ign. Map #1").Points
                   Assert.Equal({0, 1500, 2500, 3000, 4500, 5500, 6500, 7500, 8000.0}, points.Select(Function(point) point.XValue).ToArray())
                   Assert.Equal({10.5, 10.5, 11, 11.5, 12, 12.5, 13, 33.3, 33.3}, points.Select(Function(point) point.YValues(0)).ToArray())
                   Assert.Equal({0, 8000.0}, {f.ChartIgnMap.ChartAreas(0).AxisX.Minimum, f.ChartIgnMap.ChartAreas(0).AxisX.Maximum})
               End Sub)
    End Sub

End Class
