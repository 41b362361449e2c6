''' <summary>
''' Plots two ignition maps as angle-against-RPM lines on Form1.ChartIgnMap. ChartInit sets the
''' layout, the grids and two named series. DrawIgnChart reads the point values from the
''' NumericUpDown controls in Form1's map objects and rebinds both series. DrawIgnChart finds the
''' series by the names ChartInit gives them, so the names have to stay in step. A second ChartInit
''' call would try to add "Ign. Map #2" again, which the chart's series collection rejects.
''' </summary>
Module ChartMod

    Public Sub ChartInit()

        ' Position values are percentages of the chart control, so the plot area fills 80% of the
        ' width and 95% of the height.
        Form1.ChartIgnMap.ChartAreas(0).Position.X = 0
        Form1.ChartIgnMap.ChartAreas(0).Position.Y = 0
        Form1.ChartIgnMap.ChartAreas(0).Position.Height = 95
        Form1.ChartIgnMap.ChartAreas(0).Position.Width = 80

        ' X grid lines fall every 500 RPM with labels every 1000; Y grid lines fall every 2.5 with
        ' labels every 5.
        Form1.ChartIgnMap.ChartAreas(0).AxisX.Interval = 500
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LabelStyle.Interval = 1000
        Form1.ChartIgnMap.ChartAreas(0).AxisX.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Silver
        Form1.ChartIgnMap.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot

        Form1.ChartIgnMap.ChartAreas(0).AxisY.Interval = 2.5
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LabelStyle.Interval = 5
        Form1.ChartIgnMap.ChartAreas(0).AxisY.LineWidth = 2
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Form1.ChartIgnMap.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Silver

        Form1.ChartIgnMap.ChartAreas(0).Area3DStyle.IsRightAngleAxes = True

        ' Renames the designer's first series rather than adding one, so only one new series is
        ' created below.
        Form1.ChartIgnMap.Series(0).Name = "Ign. Map #1"
        Form1.ChartIgnMap.Series("Ign. Map #1").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Ign. Map #1").BorderWidth = 2
        Form1.ChartIgnMap.Series("Ign. Map #1").Color = Color.FromArgb(180, Color.Red)

        Form1.ChartIgnMap.Series.Add("Ign. Map #2")
        Form1.ChartIgnMap.Series("Ign. Map #2").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Form1.ChartIgnMap.Series("Ign. Map #2").BorderWidth = 2
        Form1.ChartIgnMap.Series("Ign. Map #2").Color = Color.FromArgb(180, Color.LimeGreen)

    End Sub

    Public Sub DrawIgnChart()

        Dim mapLine As ClassDrawMap
        Dim nud As NumericUpDown
        Dim maxRpm As UInt16


        ' Any exception, such as a point count beyond a map's collection, ends drawing with no
        ' message and leaves whatever series were already bound.
        Try
            ' maxRpm is the larger of the two maps' last RPM points, which gives both maps one
            ' shared X range; this relies on the last point holding each map's highest RPM.
            maxRpm = 0

            mapLine = Form1.Ign1Rpm
            nud = mapLine.Rpm.Item(Form1.NrIgnPointsMap1.Value)
            If nud.Value > maxRpm Then maxRpm = nud.Value

            mapLine = Form1.Ign2Rpm
            nud = mapLine.Rpm.Item(Form1.NrIgnPointsMap2.Value)
            If nud.Value > maxRpm Then maxRpm = nud.Value


            '
            ' Draw Map #1
            '
            Dim mapAngle(Form1.NrIgnPointsMap1.Value + 1) As Decimal
            ' The array has N+2 slots: slots 1..N take the map points, and slots 0 and N+1 are
            ' added end points.
            Dim mapRpm(Form1.NrIgnPointsMap1.Value + 1) As UInt16


            mapLine = Form1.Ign1Rpm
            For idx As Byte = 1 To Form1.NrIgnPointsMap1.Value
                nud = mapLine.Rpm.Item(idx)
                mapRpm(idx) = nud.Value
            Next
            mapRpm(0) = 0
            ' Example: map points 1000, 3000, 5000 and map 2 ending at 6000 give maxRpm 6000 and
            ' mapRpm {0, 1000, 3000, 5000, 6500}.
            mapRpm(Form1.NrIgnPointsMap1.Value + 1) = maxRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = mapRpm(0)
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = maxRpm + 500

            mapLine = Form1.Ign1Angle
            For idx As Byte = 1 To Form1.NrIgnPointsMap1.Value
                nud = mapLine.Angle.Item(idx)
                mapAngle(idx) = nud.Value
            Next
            ' The first and last angles are repeated at the added end points, so each line runs
            ' flat from RPM 0 and out to the right edge, e.g. {a1, a1, a2, a3, a3}.
            mapAngle(0) = mapAngle(1)
            mapAngle(Form1.NrIgnPointsMap1.Value + 1) = mapAngle(Form1.NrIgnPointsMap1.Value)
            Form1.ChartIgnMap.Series("Ign. Map #1").Points.DataBindXY(mapRpm, mapAngle)

            '
            ' Draw Map #2
            '

            ReDim Preserve mapRpm(Form1.NrIgnPointsMap2.Value + 1)
            ' Resizes the arrays to map 2's point count; every slot from 0 to N+1 is rewritten
            ' below, so no map 1 values remain.
            ReDim Preserve mapAngle(Form1.NrIgnPointsMap2.Value + 1)

            mapLine = Form1.Ign2Rpm
            For idx As Byte = 1 To Form1.NrIgnPointsMap2.Value
                nud = mapLine.Rpm.Item(idx)
                mapRpm(idx) = nud.Value
            Next
            mapRpm(0) = 0
            mapRpm(Form1.NrIgnPointsMap2.Value + 1) = maxRpm + 500
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Minimum = mapRpm(0)
            ' This sets the same range as for map 1, because both use the shared maxRpm.
            Form1.ChartIgnMap.ChartAreas(0).AxisX.Maximum = maxRpm + 500


            mapLine = Form1.Ign2Angle
            For idx As Byte = 1 To Form1.NrIgnPointsMap2.Value
                nud = mapLine.Angle.Item(idx)
                mapAngle(idx) = nud.Value
            Next
            mapAngle(0) = mapAngle(1)
            mapAngle(Form1.NrIgnPointsMap2.Value + 1) = mapAngle(Form1.NrIgnPointsMap2.Value)
            Form1.ChartIgnMap.Series("Ign. Map #2").Points.DataBindXY(mapRpm, mapAngle)

        Catch
        End Try

    End Sub

End Module
