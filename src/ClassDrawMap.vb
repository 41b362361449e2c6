' Builds rows of WinForms controls inside a GroupBox for editing an ignition map: a numbered
' header row, an angle row, an RPM row and a percentage row, each ending in a unit label. The
' angle, RPM and percentage spinners are also kept, in creation order, in the public Angle, Rpm
' and Pv collections, which other code reads and writes by index. Each spinner's ValueChanged
' event leads to DrawIgnChart, so any later change, whether typed or set by code, causes a chart
' redraw.
Imports System.Windows.Forms
Imports System.Drawing

Public Class ClassDrawMap
    Const componentWidth As Integer = 55
    Const componentHeight As Integer = 20
    ''' <summary>
    ''' The negative spacer makes each control start 54 pixels after the previous one, so neighbours
    ''' overlap by one pixel; for left = 10, the third control (i = 2) sits at 118.
    ''' </summary>
    Const componentSpacer As Integer = -1
    ''' <summary>
    ''' Collection is 1-based, so the first spinner is Rpm(1), and callers index with i + 1.
    ''' </summary>
    Public Rpm As New Collection
    Public Angle As New Collection
    Public Pv As New Collection

    Public Sub DrawPointLabel(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        For i = 0 To NrOfControls - 1
            Dim label As New Label

            label.Font = New Font(0, 8)
            label.Font = New Font(label.Font, FontStyle.Regular)
            label.Width = componentWidth
            label.Height = 13
            label.Left = left + i * (componentWidth + componentSpacer)
            label.Top = top
            label.TextAlign = ContentAlignment.MiddleCenter

            ' Numbers the columns from 1; the integer is converted to text implicitly.
            label.Text = i + 1

            forma.Controls.Add(label)
        Next

    End Sub

    Public Sub DrawIgnAngle(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        For i = 0 To NrOfControls - 1
            Dim updown As New NumericUpDown

            updown.TextAlign = HorizontalAlignment.Center
            updown.Font = New Font(0, 8)
            ' Steps of 0.1 over 0–85 with one decimal place; the device module stores these values
            ' times ten, so 85.0 becomes 850.
            updown.Increment = 0.1
            updown.Maximum = 85
            updown.Minimum = 0
            updown.DecimalPlaces = 1
            updown.Width = componentWidth
            updown.Left = left + i * (componentWidth + componentSpacer)
            updown.Top = top
            ' Set before the handler is attached, so the default of 15.0 does not trigger a
            ' redraw.
            updown.Value = 15

            Angle.Add(updown)
            forma.Controls.Add(updown)
            AddHandler updown.ValueChanged, AddressOf angleChange
        Next

        Dim label As New Label
        label.Top = top
        ' The unit label starts right after the last spinner; with 12 controls and left = 0 it
        ' sits at 648.
        label.Left = left + NrOfControls * (componentWidth + componentSpacer)
        label.Font = New Font(0, 8)
        label.Width = 30
        label.Height = 13
        label.Text = "deg"
        forma.Controls.Add(label)
    End Sub

    Public Sub DrawIgnRpm(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        For i = 0 To NrOfControls - 1
            Dim updown As New NumericUpDown

            updown.TextAlign = HorizontalAlignment.Center
            updown.Font = New Font(0, 8)
            updown.Increment = 100
            updown.Maximum = 25000
            updown.Minimum = 100
            updown.Width = componentWidth
            updown.Left = left + i * (componentWidth + componentSpacer)
            updown.Top = top
            ' The default ladder 1000, 2000, ... stays within the 100–25000 range for up to 25
            ' controls; a 26th would default to 26000 and the assignment would throw.
            updown.Value = 1000 + i * 1000

            Rpm.Add(updown)
            forma.Controls.Add(updown)
            AddHandler updown.ValueChanged, AddressOf RpmChange
        Next

        Dim label As New Label
        label.Top = top
        label.Left = left + NrOfControls * (componentWidth + componentSpacer)
        label.Font = New Font(0, 8)
        label.Width = 35
        label.Height = 13
        label.Text = "RPM"
        forma.Controls.Add(label)
    End Sub

    Public Sub DrawPvAngle(ByVal forma As GroupBox, ByVal left As Integer, ByVal top As Integer, ByVal NrOfControls As Integer)
        For i = 0 To NrOfControls - 1
            Dim updown As New NumericUpDown

            updown.TextAlign = HorizontalAlignment.Center
            updown.Font = New Font(0, 8)
            updown.Increment = 1
            updown.Maximum = 100
            updown.Minimum = 0
            updown.DecimalPlaces = 0
            updown.Width = componentWidth
            updown.Height = componentHeight
            updown.Left = left + i * (componentWidth + componentSpacer)
            updown.Top = top
            updown.Value = 0

            Pv.Add(updown)
            forma.Controls.Add(updown)
            ' Percentage edits also go through angleChange, so they redraw the same chart.
            AddHandler updown.ValueChanged, AddressOf angleChange
        Next

        Dim label As New Label
        label.Top = top
        label.Left = left + NrOfControls * (componentWidth + componentSpacer)
        label.Font = New Font(0, 8)
        label.Width = 30
        label.Height = 13
        label.Text = "%"
        forma.Controls.Add(label)
    End Sub

    ''' <summary>
    ''' Redraws after an RPM edit; any exception from DrawIgnChart is discarded, so editing can
    ''' continue.
    ''' </summary>
    Private Sub RpmChange(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DrawIgnChart()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the angle and percentage spinners; as in RpmChange, a failing redraw is ignored.
    ''' </summary>
    Private Sub angleChange(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DrawIgnChart()
        Catch
        End Try
    End Sub

End Class
