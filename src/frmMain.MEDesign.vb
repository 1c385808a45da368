Imports System.Xml
Imports System.Xml.XPath
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Export Data To Excel"
    Private Sub btnExport_Click(sender As System.Object, e As System.EventArgs) Handles btnExport.Click

        ' MEDesignSetting keeps exactly one results grid visible, so only one export runs. If an
        ' export throws, the wait cursor is not reset.
        Me.Cursor = Cursors.WaitCursor
        If dgvResults.Visible = True Then ExportDGW()
        If dgvDesignResults.Visible = True Then ExportMEDesign()
        Me.Cursor = Cursors.Default

    End Sub
#End Region
    Private Sub cmbTireType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTireType.SelectedIndexChanged
        ' Setting txtDisTire.Text raises txtDisTire_TextChanged, which sets txtYNonlinear to 0.00
        ' or 165.00.
        If cmbTireType.SelectedIndex = 0 Then
            txtDisTire.Enabled = False
            txtDisTire.Text = "0.00"
            txtSlopeNonlinear.Text = "0.50"
        Else
            txtDisTire.Enabled = True
            txtDisTire.Text = "330.00"
            txtSlopeNonlinear.Text = "0.00"
        End If
    End Sub

    Private Sub cmbAxleType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbAxleType.SelectedIndexChanged
        ' Index 0 disables the axle spacing and fixes it at 0.00. Other types start at 1300.00.
        If cmbAxleType.SelectedIndex = 0 Then
            txtDisAxle.Enabled = False
            txtDisAxle.Text = "0.00"
        Else
            txtDisAxle.Enabled = True
            txtDisAxle.Text = "1300.00"
        End If

    End Sub

    Private Sub Tabmain_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles Tabmain.Selected
        ' The design points are refreshed only when the tab at index 4 is selected.
        If sender.selectedindex = 4 Then
            XYPointSet()
        End If

    End Sub

#Region "ME Design"

    'Sub chbMEDesign_CheckChanged
    Private Sub chbMEDesign_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbMEDesign.CheckedChanged
        ' Design mode locks groups GB4_1 to GB4_3 and unlocks GB5_1 and GB5_2 and the load input.
        ' Clearing the box reverses this.
        If chbMEDesign.Checked = True Then
            GB4_1.Enabled = False
            GB4_2.Enabled = False
            GB4_3.Enabled = False
            GB5_1.Enabled = True
            GB5_2.Enabled = True
            lblLoadR.Visible = True
            txtLoadR.Visible = True
        Else
            GB4_1.Enabled = True
            GB4_2.Enabled = True
            GB4_3.Enabled = True
            GB5_1.Enabled = False
            GB5_2.Enabled = False
            lblLoadR.Visible = False
            txtLoadR.Visible = False

        End If
    End Sub

    ' Sub btnAdd_Click - Add new row to the Distress Model and Variation of Structural Response Data Grid.
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click

        ' At 10 rows no row is added, and the rows keep their values.
        If dgvDModel.RowCount >= 10 Then
            Exit Sub
        Else
            dgvDModel.RowCount = dgvDModel.RowCount + 1
        End If

        ' Column 0 gets the 1-based row number.
        Dim ArrayCount As Integer = dgvDModel.RowCount - 1

        ' Auto Insert Material Name and Property
        ' 1, Distress type
        dgvDModel.Rows(ArrayCount).Cells(0).Value = ArrayCount + 1

        ' 2, Distress Mechanism
        dgvDModel.Rows(ArrayCount).Cells(1).Value = "1"

        '3, Start with HMA Fatigue
        dgvDModel.Rows(ArrayCount).Cells(2).Value = "HMA Fatigue"

        '4, k1 coefficient
        dgvDModel.Rows(ArrayCount).Cells(3).Value = 0.414
        '5, k1 -> 0.0769
        If rbEMPERICAL.Checked = True Then
            ' In empirical mode the k1 default is 0.0769 instead of 0.414. The same rule is used
            ' in dgvDModel_CellValueChanged.
            dgvDModel.Rows(ArrayCount).Cells(3).Value = 0.0769
        End If
        ' 6, k2
        dgvDModel.Rows(ArrayCount).Cells(4).Value = 3.291
        ' 7, k3
        dgvDModel.Rows(ArrayCount).Cells(5).Value = 0.854

    End Sub

    ' Sub dgvDModel_CellValueChanged - When user modify the distress type
    '        the K1, K2, K3 will auto fill in with default value.
    Private Sub dgvDModel_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDModel.CellValueChanged


        ' With no rows, CurrentRow and CurrentCell are Nothing.
        If dgvDModel.RowCount = 0 Then
            Exit Sub
        End If

        If InputFlag = True Then
            Exit Sub
        End If

        ' Only a change of the distress type, made while that column is current, refills k1 to
        ' k3. Any earlier edits to those cells are overwritten. The refill's own changes to k1 to
        ' k3 do not come back here, even where the grid raises the event for an unchanged value.
        If dgvDModel.CurrentCell.ColumnIndex = 2 And e.ColumnIndex = 2 Then

            ' Check for HMA Fatigue
            If (dgvDModel.CurrentRow.Cells(2).Value = "HMA Fatigue") Then
                ' update K1 to 0.414
                dgvDModel.CurrentRow.Cells(3).Value = 0.414
                ' replace with EMPIRICAL fatigue criteria
                If rbEMPERICAL.Checked = True Then
                    dgvDModel.CurrentRow.Cells(3).Value = 0.0769
                End If

                dgvDModel.CurrentRow.Cells(4).Value = 3.291
                dgvDModel.CurrentRow.Cells(5).Value = 0.854
            End If

            ' Check for Rutting
            If (dgvDModel.CurrentRow.Cells(2).Value = "Rutting") Then
                dgvDModel.CurrentRow.Cells(3).Value = 1.365 * 10 ^ (-9)
                dgvDModel.CurrentRow.Cells(4).Value = 4.477
                dgvDModel.CurrentRow.Cells(5).Value = 0

            ' Check for CM Fatigue (Austroad)
            ElseIf (dgvDModel.CurrentRow.Cells(2).Value = "CM Fatigue (Austroad)") Then

                dgvDModel.CurrentRow.Cells(3).Value = 0.000261
                dgvDModel.CurrentRow.Cells(4).Value = 12
                dgvDModel.CurrentRow.Cells(5).Value = 0

            ' Check for CM Fatigue
            ElseIf (dgvDModel.CurrentRow.Cells(2).Value = "CM Fatigue (SAPEM)") Then
                dgvDModel.CurrentRow.Cells(3).Value = 1.0
                dgvDModel.CurrentRow.Cells(4).Value = 6.84
                dgvDModel.CurrentRow.Cells(5).Value = 1106.35

            ' Check for Crush Initiation
            ElseIf (dgvDModel.CurrentRow.Cells(2).Value = "Crush Initiation") Then

                dgvDModel.CurrentRow.Cells(3).Value = 8.316
                dgvDModel.CurrentRow.Cells(4).Value = 1.223
                dgvDModel.CurrentRow.Cells(5).Value = 1500

            ' Check for Advanced Crushing
            ElseIf (dgvDModel.CurrentRow.Cells(2).Value = "Advanced Crushing") Then

                dgvDModel.CurrentRow.Cells(3).Value = 8.994
                dgvDModel.CurrentRow.Cells(4).Value = 1.322
                dgvDModel.CurrentRow.Cells(5).Value = 1500
            End If


        End If

    End Sub

    Private Sub txtLoadR_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoadR.KeyPress
        ' Code from the site
        'http://support.microsoft.com/kb/813151

        Dim separator As String = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator


        ' Allowed keys are digits, backspace (code 8), and one decimal separator for the current
        ' culture, only while the text has none.
        e.Handled = Not (Char.IsDigit(e.KeyChar) = True Or Asc(e.KeyChar) = 8 Or ((e.KeyChar = separator) And _
            (sender.Text.IndexOf(separator) = -1)))


    End Sub

    Private Sub txtLoadR_LostFocus(sender As Object, e As System.EventArgs) Handles txtLoadR.LostFocus
        ' CInt rounds halves to even, so "2.5" becomes 2 and "3.5" becomes 4. Val gives 0 for empty
        ' text.
        txtLoadR.Text = CInt(Val(txtLoadR.Text))
    End Sub

#End Region

    Private Sub txtDisTire_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtDisTire.TextChanged
        ' Val reads the leading number with "." as separator and gives 0 for non-numeric text. A
        ' spacing of 330 gives 165.00.
        txtYNonlinear.Text = Format((Val(txtDisTire.Text) / 2), "0.00")
    End Sub

    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click
        ' At least one distress row is always kept.
        If dgvDModel.RowCount > 1 Then dgvDModel.RowCount = dgvDModel.RowCount - 1
    End Sub

    Public Sub MEDesignSetting()

        If chbMEDesign.Checked = True Then
            gbDamageAnalysis.Text = "Damage Analysis"
            dgvDesignResults.Visible = True
            dgvResults.Visible = False
        Else
            gbDamageAnalysis.Text = "Analysis Results"
            dgvDesignResults.Visible = False
            dgvResults.Visible = True
        End If


    End Sub

    Private Sub UpdateStressPoints()

        ' On Error Resume Next skips any failing statement and runs the next. With a single layer,
        ' StressJunction(LayerCount - 2) indexes -1, so the bottom row keeps the value set by the
        ' loop.
        On Error Resume Next

        ' This sub is target to update the stress cal at the middle of the pavement section step 1, 2, 3, 4

        ' 1. Copy stress and thickness of layers to array with max layers = 12
        ' 2. Update the stress value at the junction of two layers
        ' 3. Update the stress value at the bottom surface
        ' 4. Display updated data in column L

        Dim LayerCount As Integer = dgvLayers.RowCount
        ' Bounds of 12 give indexes 0 to 12, so up to 13 layers fit. Rows beyond that raise errors
        ' that are skipped.
        Dim Thickness(12) As Double
        Dim StressJunction(12) As Double
        Dim StressUsed(12) As Double


        For i = 0 To LayerCount - 1
            Thickness(i) = dgvLayers.Rows(i).Cells(3).Value
        Next

        ' StressJunction(i) is the depth to the bottom of layer i. For thicknesses 100 and 200 it
        ' holds 100 and 300.
        For i = 0 To LayerCount - 1

            StressJunction(i) = 0.0

            For j = 0 To i
                StressJunction(i) = StressJunction(i) + Thickness(j)
            Next j

        Next i

        ' Update the stress location from junction to middle of thickness


        Select Case udNonlinearMethod.Value

            ' Method 1 uses mid-depth of each layer. For 100 and 200 this gives 50 and 200.
            Case 1
                For i = 0 To LayerCount - 1

                    StressUsed(i) = StressJunction(i) - (Thickness(i) / 2)

                Next i
            ' Methods 2 and 3 use the point a quarter of the way down each layer. For 100 and 200
            ' this gives 25 and 150.
            Case 2
                For i = 0 To LayerCount - 1

                    StressUsed(i) = StressJunction(i) - (3.0 * Thickness(i) / 4.0)

                Next i

            Case 3
                For i = 0 To LayerCount - 1

                    StressUsed(i) = StressJunction(i) - (3.0 * Thickness(i) / 4.0)

                Next i

        End Select

        For i = 0 To LayerCount - 1

            dgvLayers.Rows(i).Cells(12).Value = Format(StressUsed(i), "#0.00")

        Next i

        ' Make Stress at the bottom surface layer +1 deeper
        If rbSI.Checked Then dgvLayers.Rows(LayerCount - 1).Cells(12).Value = Format(StressJunction(LayerCount - 2) + 25, "#0.00")
        ' The bottom layer's value is replaced by the top of that layer plus 25 in SI units, or
        ' plus 1 in empirical units. For layers 100 and 200 over a subgrade, SI gives 325.00.
        If rbEMPERICAL.Checked Then dgvLayers.Rows(LayerCount - 1).Cells(12).Value = Format(StressJunction(LayerCount - 2) + 1, "#0.00")

    End Sub

    Private Sub udNonlinearMethod_ValueChanged(sender As System.Object, e As System.EventArgs) Handles udNonlinearMethod.ValueChanged
        UpdateStressPoints()
    End Sub

    Private Sub dgvDModel_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDModel.CellContentClick

    End Sub

    Private Sub dgvLayers_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLayers.CellContentClick

    End Sub
End Class
