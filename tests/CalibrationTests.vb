''' <summary>
''' Editing, the calibration image and the older file format, on the shown main window.
''' </summary>
Public Class CalibrationTests

    <Fact>
    Public Sub EveryFieldSurvivesCollectThenShow()
        OnForm(Sub()
                   SetFields(1)
                   Dim image As String = device_mod.CollectCalibration()
                   SetFields(2)

                   ShowCalibration(image)

                   Assert.Equal(262, image.Length)
                   AssertFields(1)
               End Sub)
    End Sub

    <Fact>
    Public Sub OldLayoutFillsTheFields()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   ' Some lines end in a bare LF rather than CRLF, because GetDataLength ends a
                   ' value at either.
                   Dim text As String = "00:DalveLin" & vbCrLf & "01:PDCIS-02T" & vbCrLf & "05:38.5 06:12000 07:60" & vbLf & "08:3 09:2" & vbCrLf
                   For p As Integer = 1 To 12
                       ' For p = 1 this gives 0a:10 0b:20.5 0c:900 0d:1500, and for p = 12 it
                       ' gives 0a:21 0b:31.5 0c:10800 0d:12500.
                       text &= "0a:" & (9 + p) & " 0b:" & (19 + p) & ".5 0c:" & (p * 900) & " 0d:" & (500 + p * 1000) & vbCrLf
                   Next
                   ' Tag 0e appears twice. Its first occurrence fills NrIgnPointsMap1 with 10 and
                   ' its second fills NrIgnPointsMap2 with 9.
                   text &= "0e:10 0e:9 0f:-2.5 10:1 11:0 12:1 13:0"
                   SetFields(2)

                   ConvertOldZee02T(text)

                   Assert.Equal(0, dataError)
                   Assert.Equal({38.5D, 12000D, 60D, 3D, 2D, 10D, 9D, -2.5D}, {f.StaticAngle.Value, f.RevLimit.Value, f.DelayComp.Value, f.TriggerType.Value, f.IgnMap.Value, f.NrIgnPointsMap1.Value, f.NrIgnPointsMap2.Value, f.Advance.Value})
                   Assert.Equal({10D, 31.5D, 900D, 12500D}, {f.Ign1Angle.Angle(1).Value, f.Ign2Angle.Angle(12).Value, f.Ign1Rpm.Rpm(1).Value, f.Ign2Rpm.Rpm(12).Value})
                   Assert.Equal({True, False, True, False}, {f.IgnMapSw.Checked, f.TriggerMode_2.Checked, f.HighLevelStop.Checked, f.LatchingStop.Checked})
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingTagIsADataErrorAndValuesEndAtSpaceOrLineEnd()
        ' GetDataPosition only ever sets dataError, so the test clears it first.
        dataError = 0
        ' In "05:1 0a:2", CR, "0a:345", the second "0a:" begins at index 10, so its value starts
        ' at 13. The value at 8 stops at the CR after one character.
        Assert.Equal(CUInt(13), GetDataPosition("05:1 0a:2" & vbCr & "0a:345", "0a:", 1))
        Assert.Equal(0, dataError)
        Assert.Equal(CUInt(1), GetDataLength("05:1 0a:2" & vbCr & "0a:345", 8))
        Assert.Equal(CUInt(3), GetDataLength("05:1 0a:2" & vbCr & "0a:345", 13))

        ' There is no second "0a:", so the result is the text's length of 9.
        Assert.Equal(CUInt(9), GetDataPosition("05:1 0a:2", "0a:", 1))
        Assert.Equal(1, dataError)
    End Sub

    <Fact>
    Public Sub RpmCheckCatchesANonRisingPairWithinThePointCount()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   SetFields(1)
                   ' Set 1 uses 7 points in map 1 and 5 in map 2.
                   Assert.Equal({0, 0}, {CInt(ControlRpmPointsMap1()), CInt(ControlRpmPointsMap2())})

                   f.Ign1Rpm.Rpm(7).Value = f.Ign1Rpm.Rpm(6).Value
                   ' Both broken pairs lie within those counts: points 6 and 7 of map 1, and
                   ' points 4 and 5 of map 2.
                   f.Ign2Rpm.Rpm(5).Value = f.Ign2Rpm.Rpm(4).Value - 100
                   Assert.Equal({1, 1}, {CInt(ControlRpmPointsMap1()), CInt(ControlRpmPointsMap2())})

                   ' Cutting the counts to 6 and 4 leaves both pairs outside the checked range.
                   f.NrIgnPointsMap1.Value = 6
                   f.NrIgnPointsMap2.Value = 4
                   Assert.Equal({0, 0}, {CInt(ControlRpmPointsMap1()), CInt(ControlRpmPointsMap2())})
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingControlsActAsDescribed()
        OnForm(Sub()
                   Dim f As Form1 = MainForm
                   SetFields(1)

                   f.NrIgnPointsMap1.Value = 5
                   Assert.Equal({True, False, False}, {f.Ign1Rpm.Rpm(5).Enabled, f.Ign1Rpm.Rpm(6).Enabled, f.Ign1Angle.Angle(12).Enabled})
                   f.NrIgnPointsMap1.Value = 12
                   Assert.True(f.Ign1Angle.Angle(12).Enabled)
                   Assert.False(f.Ign2Angle.Angle(6).Enabled)

                   f.ButtonPlusIgn2.PerformClick()
                   ' Set 1 has Ign2Angle(p) = 20 + p, so 21 becomes 21.1 and 32 becomes 32.1.
                   ' Below, Ign1Angle(12), which is 10 + 6, becomes 15.9.
                   Assert.Equal({21.1D, 32.1D}, {f.Ign2Angle.Angle(1).Value, f.Ign2Angle.Angle(12).Value})
                   f.ButtonMinusIgn1.PerformClick()
                   Assert.Equal(15.9D, f.Ign1Angle.Angle(12).Value)

                   f.TriggerMode_1.Checked = False
                   f.LowLevelStop.Checked = True
                   Assert.Equal({True, False}, {f.TriggerMode_2.Checked, f.HighLevelStop.Checked})
                   f.IgnMapSw.Checked = False
                   Assert.True(f.IgnMap.Enabled)
               End Sub)
    End Sub

End Class
