''' <summary>
''' Builds one row of map controls: kind "rpm" draws rpm up-downs and "angle" angle up-downs.
''' </summary>
Module MapControlMod

    Public Function CreateMapLine(ByVal kind As String, ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer) As ClassDrawMap
        Dim mapLine As New ClassDrawMap()

        If kind = "rpm" Then mapLine.DrawIgnRpm(forma, left, top, NrOfControls)
        If kind = "angle" Then mapLine.DrawIgnAngle(forma, left, top, NrOfControls)

        Return mapLine
    End Function

End Module
