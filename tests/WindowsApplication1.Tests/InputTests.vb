''' <summary>
''' The inputs that feed Run: units, loading, layers, stress points, response points, the damage
''' settings of ME design, and New.
''' </summary>
<Collection("program")>
Public Class InputTests
    Implements IDisposable

    ''' <summary>
    ''' ReadOnly, because no test here restarts the program.
    ''' </summary>
    Private ReadOnly form As frmMain

    Public Sub New()
        ' Each test gets a program of its own, started with the default key file; the "program"
        ' collection keeps xUnit from running these tests at the same time as others that share
        ' AppHost.
        form = AppHost.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppHost.Shutdown()
    End Sub

    ''' <summary>
    ''' Gathers one column's values over all rows, each through CStr, joined with spaces, so a whole
    ''' column is checked in one string.
    ''' </summary>
    Private Function Column(grid As DataGridView, c As Integer) As String
        Return String.Join(" ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(c).Value)))
    End Function

    <Fact>
    Public Sub UnitsShowTheirGroupAndAtmosphericPressure()
        OnUI(Sub()
                 form.rbEMPERICAL.Checked = True
                 Assert.True(form.gbEmperical.Visible)
                 Assert.False(form.gbSI.Visible)
                 Assert.Equal("14.696", form.txtP0.Text)
                 form.rbSI.Checked = True
                 Assert.True(form.gbSI.Visible)
                 Assert.False(form.gbEmperical.Visible)
                 Assert.Equal("101.325", form.txtP0.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TireWeightIsPressureTimesContactAreaInTheUnits()
        OnUI(Sub()
                 ' Weight comes to about π × radius² × pressure: in SI, radius 15 and pressure 100
                 ' give 7.07, that is π × 0.15² × 100; after imperial is checked, radius 6 gives
                 ' 11309.72, close to π × 36 × 100.
                 form.txtRADI.Text = "15"
                 form.txtTP.Text = "100"
                 Assert.Equal("7.07", form.txtTW.Text)
                 form.rbEMPERICAL.Checked = True
                 form.txtRADI.Text = "6"
                 Assert.Equal("11309.72", form.txtTW.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddLayerAddsDefaultLayersUpToTwelve()
        OnUI(Sub()
                 form.Tabmain.SelectedIndex = 1
                 ' Ten Adds on top of four default layers would make 14; the grid stops at 12.
                 For i = 1 To 10
                     form.btnAddLayer.PerformClick()
                 Next
                 Assert.Equal(12, form.dgvLayers.RowCount)
                 Dim fifth = form.dgvLayers.Rows(4).Cells
                 ' An added layer gets the values 30000, 0.35, 100, False and K-Teta and is
                 ' numbered by its row.
                 Assert.Equal("5 30000 0.35 100 False K-Teta", String.Join(" ", fifth(0).Value, fifth(1).Value, fifth(2).Value, fifth(3).Value, fifth(4).Value, fifth(5).Value))
                 ' The fourth layer's thickness became 100 once layers were added below it; only
                 ' the new bottom layer holds 0.
                 Assert.Equal("100 150 200 100 100 100 100 100 100 100 100 0", Column(form.dgvLayers, 3))
                 Dim layerList = CType(form.dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Cast(Of String)()
                 Assert.Equal("1 2 3 4 5 6 7 8 9 10 11 12", String.Join(" ", layerList))
                 ' Midpoints in SI: the fourth layer runs from 450 to 550, so 500; the twelfth
                 ' starts at 100 + 150 + 200 + 8 × 100 = 1250, and a bottom layer's point is its
                 ' top plus 25, so 1275.
                 Assert.Equal("500.00 1275.00", CStr(form.dgvLayers.Rows(3).Cells(12).Value) & " " & CStr(form.dgvLayers.Rows(11).Cells(12).Value))
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoveLayerKeepsOneLayer()
        OnUI(Sub()
                 form.Tabmain.SelectedIndex = 1
                 ' The layer choices of the distress models and the stress point of the new bottom
                 ' layer follow a removal.
                 form.btnRemoveLayer.PerformClick()
                 ' A lazy Cast over the column's Items: each String.Join reads the items as they
                 ' are at that moment, so the check after New sees the list New left.
                 Dim layerList = CType(form.dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Cast(Of String)()
                 Assert.Equal("1 2 3", String.Join(" ", layerList))
                 ' Three layers of 100, 150 and 0 give midpoints 50 and 175, and the bottom
                 ' layer's top, 250, plus 25.
                 Assert.Equal("50.00 175.00 275.00", Column(form.dgvLayers, 12))
                 ' Five more removals would go below one layer; the grid stops at one row.
                 For i = 1 To 5
                     form.btnRemoveLayer.PerformClick()
                 Next
                 Assert.Equal(1, form.dgvLayers.RowCount)
                 ' New brings back the four default layers as choices.
                 form.btnNew.PerformClick()
                 Assert.Equal("1 2 3 4", String.Join(" ", layerList))
             End Sub)
    End Sub

    <Theory>
    <InlineData(False, "25.00 137.50 300.00 475.00", "50.00 175.00 350.00 475.00")>
    <InlineData(True, "1.00 5.50 12.00 19.00", "2.00 7.00 14.00 19.00")>
    Public Sub StressPointsFollowTheMethodAndTheThickness(imperial As Boolean, quarterDepths As String, midDepths As String)
        OnUI(Sub()
                 If imperial Then
                     ' Imperial needs New, so the layers take the imperial thicknesses 4, 6 and 8
                     ' above the bottom layer.
                     form.rbEMPERICAL.Checked = True
                     form.btnNew.PerformClick()
                 End If
                 ' Methods 2 and 3 place a layer's point a quarter of the way down it, and method
                 ' 1 halfway; the bottom point is 25 below its top in SI and 1 in imperial. SI
                 ' quarters: 100/4 = 25, 100 + 150/4 = 137.5, 250 + 200/4 = 300, 450 + 25 = 475.
                 form.udNonlinearMethod.Value = 2
                 Assert.Equal(quarterDepths, Column(form.dgvLayers, 12))
                 form.udNonlinearMethod.Value = 3
                 Assert.Equal(quarterDepths, Column(form.dgvLayers, 12))
                 form.udNonlinearMethod.Value = 1
                 Assert.Equal(midDepths, Column(form.dgvLayers, 12))
                 ' A thickness typed into the grid moves the points below it.
                 form.Tabmain.SelectedIndex = 1
                 ' The edit goes through the grid's editing control, so the grid's own edit events
                 ' run as they do when a user types.
                 form.dgvLayers.CurrentCell = form.dgvLayers.Rows(2).Cells(3)
                 form.dgvLayers.BeginEdit(True)
                 form.dgvLayers.EditingControl.Text = If(imperial, "20", "500")
                 form.dgvLayers.EndEdit()
                 ' A 500-thick third layer in SI gives a midpoint of 250 + 250 = 500 and a bottom
                 ' point of 750 + 25 = 775; in imperial, 20 gives 10 + 10 = 20 and 30 + 1 = 31.
                 Assert.Equal(If(imperial, "2.00 7.00 20.00 31.00", "50.00 175.00 500.00 775.00"), Column(form.dgvLayers, 12))
             End Sub)
    End Sub

    <Fact>
    Public Sub PointCountsSizeTheirGrids()
        OnUI(Sub()
                 ' Rows that the count adds are numbered by row and start with zero coordinates;
                 ' lowering the count removes rows.
                 form.txtNXY.Value = 3
                 Assert.Equal(3, form.dgvXYpoints.RowCount)
                 Assert.Equal("3 0 0", String.Join(" ", form.dgvXYpoints.Rows(2).Cells(0).Value, form.dgvXYpoints.Rows(2).Cells(1).Value, form.dgvXYpoints.Rows(2).Cells(2).Value))
                 form.txtNZ.Value = 4
                 Assert.Equal(4, form.dgvZpoints.RowCount)
                 Assert.Equal("4 0", String.Join(" ", form.dgvZpoints.Rows(3).Cells(0).Value, form.dgvZpoints.Rows(3).Cells(1).Value))
                 form.txtNZ.Value = 2
                 Assert.Equal(2, form.dgvZpoints.RowCount)
             End Sub)
    End Sub

    <Fact>
    Public Sub TireAndAxleTypesSetTheSpacingsAndTheNonlinearPoint()
        OnUI(Sub()
                 form.cmbTireType.Text = "Dual"
                 Assert.True(form.txtDisTire.Enabled)
                 ' Dual enables the tire spacing of 330, moves the nonlinear Y point to 165, half
                 ' of that spacing, and sets the slope to 0.
                 Assert.Equal("330.00 165.00 0.00", String.Join(" ", form.txtDisTire.Text, form.txtYNonlinear.Text, form.txtSlopeNonlinear.Text))
                 form.cmbTireType.Text = "Single"
                 Assert.False(form.txtDisTire.Enabled)
                 ' Single disables the spacing and sets it to 0, puts Y back to 0 and sets the
                 ' slope to 0.50.
                 Assert.Equal("0.00 0.00 0.50", String.Join(" ", form.txtDisTire.Text, form.txtYNonlinear.Text, form.txtSlopeNonlinear.Text))
                 form.cmbAxleType.Text = "Tridem"
                 Assert.True(form.txtDisAxle.Enabled)
                 Assert.Equal("1300.00 1300.00", form.txtDisAxle.Text & " " & form.txtXNonlinear.Text)
                 form.cmbAxleType.Text = "Single"
                 Assert.False(form.txtDisAxle.Enabled)
                 Assert.Equal("0.00 0.00", form.txtDisAxle.Text & " " & form.txtXNonlinear.Text)
                 form.cmbAxleType.Text = "Tandem"
                 ' Tandem brings the axle spacing back to 1300 but puts the nonlinear X at 0,
                 ' where Tridem put it at 1300.
                 Assert.Equal("1300.00 0.00", form.txtDisAxle.Text & " " & form.txtXNonlinear.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub MEDesignEnablesItsGroupsAndTheLoadRepetitions()
        OnUI(Sub()
                 form.Tabmain.SelectedIndex = 2
                 form.chbMEDesign.Checked = True
                 ' ME design disables the GB4 groups, enables the GB5 groups and shows the load
                 ' repetitions.
                 Assert.Equal({False, False, False, True, True, True}, {form.GB4_1.Enabled, form.GB4_2.Enabled, form.GB4_3.Enabled, form.GB5_1.Enabled, form.GB5_2.Enabled, form.txtLoadR.Visible})
                 ' Load repetitions left empty become 0 when the box loses focus.
                 form.txtLoadR.Focus()
                 form.txtLoadR.Text = ""
                 form.txtTP.Focus()
                 Assert.Equal("0", form.txtLoadR.Text)
                 form.chbMEDesign.Checked = False
                 ' Unchecking reverses all six.
                 Assert.Equal({True, True, True, False, False, False}, {form.GB4_1.Enabled, form.GB4_2.Enabled, form.GB4_3.Enabled, form.GB5_1.Enabled, form.GB5_2.Enabled, form.txtLoadR.Visible})
             End Sub)
    End Sub

    <Fact>
    Public Sub NewResetsLayersAndLoadingForTheChosenUnits()
        OnUI(Sub()
                 form.Tabmain.SelectedIndex = 1
                 form.btnRemoveLayer.PerformClick()
                 ' The removal and the edited value must both be undone by New.
                 form.dgvLayers.Rows(0).Cells(1).Value = 1234
                 form.cmbAxleType.Text = "Tandem"
                 form.cmbTireType.Text = "Dual"
                 form.rbEMPERICAL.Checked = True
                 form.btnNew.PerformClick()
                 ' New gives the four imperial default layers regardless of what was removed or
                 ' edited, and puts both types back to Single with zero spacings.
                 Assert.Equal("450000 30000 15000 7000", Column(form.dgvLayers, 1))
                 Assert.Equal("4 6 8 0", Column(form.dgvLayers, 3))
                 Assert.Equal("Single Single 0.00 0.00 0.00", String.Join(" ", form.cmbAxleType.Text, form.cmbTireType.Text, form.txtDisAxle.Text, form.txtDisTire.Text, form.txtYNonlinear.Text))
             End Sub)
    End Sub

    <Theory>
    <InlineData("Single", "Single", "1:0.00:0.00")>
    <InlineData("Single", "Dual", "1:0.00:0.00 2:0.00:92.10 3:0.00:165.00")>
    <InlineData("Tandem", "Single", "1:0.00:0.00 2:650.00:0.00")>
    <InlineData("Tandem", "Dual", "1:0.00:0.00 2:0.00:92.10 3:0.00:165.00 4:650.00:0.00 5:650.00:92.10 6:650.00:165.00")>
    <InlineData("Tridem", "Single", "1:0.00:0.00 2:650.00:0.00")>
    <InlineData("Tridem", "Dual", "1:0.00:0.00 2:0.00:92.10 3:0.00:165.00 4:650.00:0.00 5:650.00:92.10 6:650.00:165.00")>
    Public Sub DamageSettingsTabFillsTheDamagePointsOfTheAxleAndTires(axle As String, tire As String, points As String)
        ' Axle and tire are set before tab 4 is selected; the damage points are filled when that
        ' tab comes up.
        OnUI(Sub()
                 form.cmbAxleType.Text = axle
                 form.cmbTireType.Text = tire
                 form.Tabmain.SelectedIndex = 4
                 Dim found = form.dgvDXY.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(":", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value))
                 ' Each point reads as number:x:y; a dual tire adds points at y 92.10 and 165.00,
                 ' and Tandem and Tridem give the same set again at x 650.00, half the 1300 axle
                 ' spacing seen above.
                 Assert.Equal(points, String.Join(" ", found))
             End Sub)
    End Sub

    <Fact>
    Public Sub DistressModelRowsRangeFromOneToTen()
        OnUI(Sub()
                 form.chbMEDesign.Checked = True
                 form.Tabmain.SelectedIndex = 4
                 ' Ten Adds give exactly ten rows, the tenth holding an added row's defaults.
                 For i = 1 To 10
                     form.btnAdd.PerformClick()
                 Next
                 Dim last = form.dgvDModel.Rows(9).Cells
                 Assert.Equal("10 1 HMA Fatigue 0.414 3.291 0.854", String.Join(" ", last(0).Value, last(1).Value, last(2).Value, last(3).Value, last(4).Value, last(5).Value))
                 ' An eleventh Add leaves the tenth row as the user set it.
                 last(1).Value = "3" : last(3).Value = 0.5
                 form.btnAdd.PerformClick()
                 Assert.Equal(10, form.dgvDModel.RowCount)
                 Assert.Equal("10 3 HMA Fatigue 0.5", String.Join(" ", last(0).Value, last(1).Value, last(2).Value, last(3).Value))
                 ' Eleven Removes on ten rows stop at one row.
                 For i = 1 To 11
                     form.btnRemove.PerformClick()
                 Next
                 Assert.Equal(1, form.dgvDModel.RowCount)
             End Sub)
    End Sub

    <Theory>
    <InlineData(False, "HMA Fatigue", "0.414 3.291 0.854")>
    <InlineData(True, "HMA Fatigue", "0.0769 3.291 0.854")>
    <InlineData(False, "Rutting", "1.365E-09 4.477 0")>
    <InlineData(False, "CM Fatigue (Austroad)", "0.000261 12 0")>
    <InlineData(False, "CM Fatigue (SAPEM)", "1 6.84 1106.35")>
    <InlineData(False, "Crush Initiation", "8.316 1.223 1500")>
    <InlineData(False, "Advanced Crushing", "8.994 1.322 1500")>
    Public Sub ChoosingADistressTypeFillsItsCoefficients(imperial As Boolean, distress As String, coefficients As String)
        OnUI(Sub()
                 ' Only the HMA Fatigue case is checked in imperial, where its first coefficient
                 ' is 0.0769 instead of 0.414.
                 form.rbEMPERICAL.Checked = imperial
                 form.chbMEDesign.Checked = True
                 form.Tabmain.SelectedIndex = 4
                 form.btnAdd.PerformClick()
                 form.btnAdd.PerformClick()
                 Dim cells = form.dgvDModel.Rows(1).Cells
                 ' The coefficients are set to 5 first, so the check sees values that the type
                 ' choice wrote.
                 cells(3).Value = 5 : cells(4).Value = 5 : cells(5).Value = 5
                 form.dgvDModel.CurrentCell = cells(2)
                 ' Advanced Crushing goes in first so the second assignment is a change even when
                 ' the target is the new row's type, HMA Fatigue.
                 cells(2).Value = "Advanced Crushing"
                 cells(2).Value = distress
                 Assert.Equal(coefficients, String.Join(" ", cells(3).Value, cells(4).Value, cells(5).Value))
             End Sub)
    End Sub
End Class
