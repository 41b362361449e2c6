''' <summary>
''' Two sets of calibration values, each changed from the main window's defaults. They are set through
''' Value, each from another value, so that every field is left as a user's edit would leave it.
''' </summary>
Module CalibrationValues

    ''' <summary>
    ''' The order must match Values entry for entry: eight single fields, then four per point, 56 in
    ''' all.
    ''' </summary>
    Private Function Fields() As NumericUpDown()
        Dim f As Form1 = MainForm
        Dim list As New List(Of NumericUpDown) From {f.StaticAngle, f.RevLimit, f.DelayComp, f.TriggerType, f.IgnMap, f.NrIgnPointsMap1, f.NrIgnPointsMap2, f.Advance}

        For p As Integer = 1 To 12
            list.AddRange({f.Ign1Rpm.Rpm(p), f.Ign2Rpm.Rpm(p), f.Ign1Angle.Angle(p), f.Ign2Angle.Angle(p)})
        Next
        Return list.ToArray()
    End Function

    Private Function Values(ByVal k As Integer) As Decimal()
        Dim list As New List(Of Decimal)

        ' The two sets differ in every entry, so switching between them changes every field.
        If k = 1 Then list.AddRange({12.3D, 8500D, 120D, 3D, 2D, 7D, 5D, -5D}) Else list.AddRange({50.5D, 3000D, 10D, 1D, 1D, 11D, 10D, 2.5D})
        For p As Integer = 1 To 12
            If k = 1 Then list.AddRange({500 + 1000 * p, 800 + 1200 * p, 10 + 0.5D * p, 20 + p}) Else list.AddRange({700 + 1100 * p, 300 + 1500 * p, 30 + 0.5D * p, 40 + p})
        Next
        Return list.ToArray()
    End Function

    Public Sub SetFields(ByVal k As Integer)
        Dim f As Form1 = MainForm
        Dim wanted As Decimal() = Values(k)
        Dim all As NumericUpDown() = Fields()

        For i As Integer = 0 To all.Length - 1
            ' A field that already holds the wanted value is first moved to its Minimum, or to its
            ' Maximum when the wanted value is the minimum. This makes the final assignment a real
            ' change.
            If all(i).Value = wanted(i) Then all(i).Value = If(wanted(i) = all(i).Minimum, all(i).Maximum, all(i).Minimum)
            all(i).Value = wanted(i)
        Next
        ' The check boxes and radio buttons also take opposite states in the two sets.
        f.IgnMapSw.Checked = (k = 1)
        f.TriggerMode_2.Checked = (k <> 1)
        f.HighLevelStop.Checked = (k = 1)
        f.LatchingStop.Checked = (k <> 1)
    End Sub

    Public Sub AssertFields(ByVal k As Integer)
        Dim f As Form1 = MainForm

        Assert.Equal(Values(k), Fields().Select(Function(field) field.Value).ToArray())
        Assert.Equal({k = 1, k <> 1, k = 1, k <> 1}, {f.IgnMapSw.Checked, f.TriggerMode_2.Checked, f.HighLevelStop.Checked, f.LatchingStop.Checked})
    End Sub

End Module
