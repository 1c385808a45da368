''' <summary>
''' Fills the dgvDXY grid on frmMain with numbered points whose X and Y offsets depend on the axle
''' type, the tire type, the radius, the tire spacing and the axle spacing. XYPointSet reads three
''' text boxes as numbers and matches the axle and tire combo texts against six combinations. It
''' then sets the grid's row count and writes each point's number, X and Y. The grid is the only
''' output, so anything that reads these points must read dgvDXY after this call.
''' </summary>
Module mdlDamage

    ''' <summary>
    ''' CDbl raises an InvalidCastException if a box holds non-numeric text. All three boxes are
    ''' converted even when the chosen case never uses a value.
    ''' </summary>
    Public Sub XYPointSet()
        Dim Radius As Double = CDbl(frmMain.txtRADI.Text)
        Dim DistTire As Double = CDbl(frmMain.txtDisTire.Text)
        Dim DistAxle As Double = CDbl(frmMain.txtDisAxle.Text)
        Dim cnt As Integer

        ' Each combination is matched on exact combo text. If no case matches, the grid's rows and
        ' values are left as they were.
        If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then

            cnt = 1
            frmMain.dgvDXY.RowCount = cnt
            ' Cells receive strings from Format, not numbers, so readers must convert them back.
            ' Every row stores its 1-based point number in cell 0, X in cell 1 and Y in cell 2.
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

        ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then

            ' Three points lie on the Y axis: at 0, at the radius, and at half the tire spacing.
            ' For example, Radius 5 and DistTire 13.5 give Y values "0.00", "5.00" and "6.75".
            cnt = 3
            frmMain.dgvDXY.RowCount = cnt
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(1).Cells(0).Value = Format(2, "0")
            frmMain.dgvDXY.Rows(1).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(1).Cells(2).Value = Format(Radius, "0.00")

            frmMain.dgvDXY.Rows(2).Cells(0).Value = Format(3, "0")
            frmMain.dgvDXY.Rows(2).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(2).Cells(2).Value = Format(DistTire / 2, "0.00")

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then

            ' Two points lie on the X axis: at 0 and at half the axle spacing. For example,
            ' DistAxle 48 gives X values "0.00" and "24.00".
            cnt = 2
            frmMain.dgvDXY.RowCount = cnt
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(1).Cells(0).Value = Format(2, "0")
            frmMain.dgvDXY.Rows(1).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(1).Cells(2).Value = Format(0, "0.00")

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then

            ' The three Y offsets of the single-axle dual case are repeated at X = 0 (rows 0–2)
            ' and at X = DistAxle/2 (rows 3–5), giving six points.
            cnt = 6
            frmMain.dgvDXY.RowCount = cnt
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(1).Cells(0).Value = Format(2, "0")
            frmMain.dgvDXY.Rows(1).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(1).Cells(2).Value = Format(Radius, "0.00")

            frmMain.dgvDXY.Rows(2).Cells(0).Value = Format(3, "0")
            frmMain.dgvDXY.Rows(2).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(2).Cells(2).Value = Format(DistTire / 2, "0.00")

            frmMain.dgvDXY.Rows(3).Cells(0).Value = Format(4, "0")
            frmMain.dgvDXY.Rows(3).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(3).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(4).Cells(0).Value = Format(5, "0")
            frmMain.dgvDXY.Rows(4).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(4).Cells(2).Value = Format(Radius, "0.00")

            frmMain.dgvDXY.Rows(5).Cells(0).Value = Format(6, "0")
            frmMain.dgvDXY.Rows(5).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(5).Cells(2).Value = Format(DistTire / 2, "0.00")

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then

            ' Tridem single writes the same two points as tandem single, using only half of one
            ' axle spacing.
            cnt = 2
            frmMain.dgvDXY.RowCount = cnt
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(1).Cells(0).Value = Format(2, "0")
            frmMain.dgvDXY.Rows(1).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(1).Cells(2).Value = Format(0, "0.00")

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then

            ' Tridem dual writes the same six points as tandem dual, so a change to one case does
            ' not carry over to the other.
            cnt = 6
            frmMain.dgvDXY.RowCount = cnt
            frmMain.dgvDXY.Rows(0).Cells(0).Value = Format(1, "0")
            frmMain.dgvDXY.Rows(0).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(0).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(1).Cells(0).Value = Format(2, "0")
            frmMain.dgvDXY.Rows(1).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(1).Cells(2).Value = Format(Radius, "0.00")

            frmMain.dgvDXY.Rows(2).Cells(0).Value = Format(3, "0")
            frmMain.dgvDXY.Rows(2).Cells(1).Value = Format(0, "0.00")
            frmMain.dgvDXY.Rows(2).Cells(2).Value = Format(DistTire / 2, "0.00")

            frmMain.dgvDXY.Rows(3).Cells(0).Value = Format(4, "0")
            frmMain.dgvDXY.Rows(3).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(3).Cells(2).Value = Format(0, "0.00")

            frmMain.dgvDXY.Rows(4).Cells(0).Value = Format(5, "0")
            frmMain.dgvDXY.Rows(4).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(4).Cells(2).Value = Format(Radius, "0.00")

            frmMain.dgvDXY.Rows(5).Cells(0).Value = Format(6, "0")
            frmMain.dgvDXY.Rows(5).Cells(1).Value = Format(DistAxle / 2, "0.00")
            frmMain.dgvDXY.Rows(5).Cells(2).Value = Format(DistTire / 2, "0.00")
        End If
    End Sub

End Module
