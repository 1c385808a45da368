''' <summary>
''' Fills the main form's layer grid and load inputs with preset starting values. setPSfg forces the
''' grid to four rows and writes a fixed value into columns 0 to 13 of each row. It picks one of two
''' presets by which of two radio buttons is checked. setLoadfg resets the axle, tire and offset
''' fields to text defaults. Both write straight to frmMain controls and return nothing, so the
''' controls hold the new values once the call returns.
''' </summary>
Module mdlSetini
    ''' <summary>
    ''' Values are grouped by column rather than by row, so changing one layer means editing the
    ''' same row index in every block below.
    ''' </summary>
    Sub setPSfg()
        ' Setting RowCount first makes sure rows 0 to 3 exist before they are indexed, and trims
        ' any extra rows. If neither rbSI nor rbEMPERICAL is checked, no branch runs and the four
        ' rows keep their earlier cells, or stay empty if new.
        frmMain.dgvLayers.RowCount = 4
        If (frmMain.rbSI.Checked) Then
            ' Layer labels are stored as the text "1" to "4", each being its row index plus one.
            frmMain.dgvLayers.Rows(0).Cells(0).Value = "1"
            frmMain.dgvLayers.Rows(1).Cells(0).Value = "2"
            frmMain.dgvLayers.Rows(2).Cells(0).Value = "3"
            frmMain.dgvLayers.Rows(3).Cells(0).Value = "4"


            frmMain.dgvLayers.Rows(0).Cells(1).Value = 3100000
            frmMain.dgvLayers.Rows(1).Cells(1).Value = 200000
            frmMain.dgvLayers.Rows(2).Cells(1).Value = 100000
            frmMain.dgvLayers.Rows(3).Cells(1).Value = 48000


            frmMain.dgvLayers.Rows(0).Cells(2).Value = 0.35
            frmMain.dgvLayers.Rows(1).Cells(2).Value = 0.35
            frmMain.dgvLayers.Rows(2).Cells(2).Value = 0.4
            frmMain.dgvLayers.Rows(3).Cells(2).Value = 0.45

            frmMain.dgvLayers.Rows(0).Cells(3).Value = 100
            frmMain.dgvLayers.Rows(1).Cells(3).Value = 150
            frmMain.dgvLayers.Rows(2).Cells(3).Value = 200
            ' The last row gets 0 here in both presets while the rows above get positive values;
            ' it is also the only row marked "Bilinear" and the only one with nonzero columns 10
            ' and 11.
            frmMain.dgvLayers.Rows(3).Cells(3).Value = 0


            frmMain.dgvLayers.Rows(0).Cells(6).Value = 23.32
            frmMain.dgvLayers.Rows(1).Cells(6).Value = 21.71
            frmMain.dgvLayers.Rows(2).Cells(6).Value = 21.71
            frmMain.dgvLayers.Rows(3).Cells(6).Value = 19.29

            ' Column 4 takes booleans: False for the first row and True for the three below, the
            ' same in both presets.
            frmMain.dgvLayers.Rows(0).Cells(4).Value = False
            frmMain.dgvLayers.Rows(1).Cells(4).Value = True
            frmMain.dgvLayers.Rows(2).Cells(4).Value = True
            frmMain.dgvLayers.Rows(3).Cells(4).Value = True

            ' In this preset the first row is 0 in every column from 7 to 13, whereas the other
            ' preset gives it nonzero values in columns 7, 8 and 9.
            frmMain.dgvLayers.Rows(0).Cells(7).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(7).Value = 0.6
            frmMain.dgvLayers.Rows(2).Cells(7).Value = 0.6
            frmMain.dgvLayers.Rows(3).Cells(7).Value = 0.8

            frmMain.dgvLayers.Rows(0).Cells(8).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(8).Value = 210000
            frmMain.dgvLayers.Rows(2).Cells(8).Value = 120000
            frmMain.dgvLayers.Rows(3).Cells(8).Value = 52945

            frmMain.dgvLayers.Rows(0).Cells(9).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(9).Value = 0.45
            frmMain.dgvLayers.Rows(2).Cells(9).Value = 0.53
            frmMain.dgvLayers.Rows(3).Cells(9).Value = 42.74

            frmMain.dgvLayers.Rows(0).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(2).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(3).Cells(10).Value = 1110

            frmMain.dgvLayers.Rows(0).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(2).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(3).Cells(11).Value = 178

            ' These labels are exact strings, so any text comparison against them depends on
            ' spelling and on the hyphen in "K-Teta".
            frmMain.dgvLayers.Rows(0).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(1).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(2).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(3).Cells(5).Value = "Bilinear"

            frmMain.dgvLayers.Rows(0).Cells(12).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(12).Value = 162.5
            frmMain.dgvLayers.Rows(2).Cells(12).Value = 300
            frmMain.dgvLayers.Rows(3).Cells(12).Value = 475

            frmMain.dgvLayers.Rows(0).Cells(13).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(13).Value = 60
            frmMain.dgvLayers.Rows(2).Cells(13).Value = 60
            frmMain.dgvLayers.Rows(3).Cells(13).Value = 0
        ElseIf (frmMain.rbEMPERICAL.Checked) Then
            frmMain.dgvLayers.Rows(0).Cells(0).Value = "1"
            frmMain.dgvLayers.Rows(1).Cells(0).Value = "2"
            frmMain.dgvLayers.Rows(2).Cells(0).Value = "3"
            frmMain.dgvLayers.Rows(3).Cells(0).Value = "4"


            frmMain.dgvLayers.Rows(0).Cells(1).Value = 450000
            frmMain.dgvLayers.Rows(1).Cells(1).Value = 30000
            frmMain.dgvLayers.Rows(2).Cells(1).Value = 15000
            frmMain.dgvLayers.Rows(3).Cells(1).Value = 7000


            frmMain.dgvLayers.Rows(0).Cells(2).Value = 0.35
            frmMain.dgvLayers.Rows(1).Cells(2).Value = 0.35
            frmMain.dgvLayers.Rows(2).Cells(2).Value = 0.4
            frmMain.dgvLayers.Rows(3).Cells(2).Value = 0.45

            frmMain.dgvLayers.Rows(0).Cells(3).Value = 4
            frmMain.dgvLayers.Rows(1).Cells(3).Value = 6
            frmMain.dgvLayers.Rows(2).Cells(3).Value = 8
            frmMain.dgvLayers.Rows(3).Cells(3).Value = 0


            ' Rows 1 to 3 share one value in column 6 here, while the other preset gives row 3 a
            ' smaller value than rows 1 and 2.
            frmMain.dgvLayers.Rows(0).Cells(6).Value = 0.0839
            frmMain.dgvLayers.Rows(1).Cells(6).Value = 12.496
            frmMain.dgvLayers.Rows(2).Cells(6).Value = 12.496
            frmMain.dgvLayers.Rows(3).Cells(6).Value = 12.496

            frmMain.dgvLayers.Rows(0).Cells(4).Value = False
            frmMain.dgvLayers.Rows(1).Cells(4).Value = True
            frmMain.dgvLayers.Rows(2).Cells(4).Value = True
            frmMain.dgvLayers.Rows(3).Cells(4).Value = True

            frmMain.dgvLayers.Rows(0).Cells(7).Value = 0.6
            frmMain.dgvLayers.Rows(1).Cells(7).Value = 0.6
            frmMain.dgvLayers.Rows(2).Cells(7).Value = 0.6
            frmMain.dgvLayers.Rows(3).Cells(7).Value = 0.8

            frmMain.dgvLayers.Rows(0).Cells(8).Value = 100000
            frmMain.dgvLayers.Rows(1).Cells(8).Value = 7210
            frmMain.dgvLayers.Rows(2).Cells(8).Value = 4480
            frmMain.dgvLayers.Rows(3).Cells(8).Value = 7680

            frmMain.dgvLayers.Rows(0).Cells(9).Value = 0.5
            frmMain.dgvLayers.Rows(1).Cells(9).Value = 0.45
            frmMain.dgvLayers.Rows(2).Cells(9).Value = 0.53
            frmMain.dgvLayers.Rows(3).Cells(9).Value = 6.2

            frmMain.dgvLayers.Rows(0).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(2).Cells(10).Value = 0
            frmMain.dgvLayers.Rows(3).Cells(10).Value = 1110

            frmMain.dgvLayers.Rows(0).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(2).Cells(11).Value = 0
            frmMain.dgvLayers.Rows(3).Cells(11).Value = 178

            frmMain.dgvLayers.Rows(0).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(1).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(2).Cells(5).Value = "K-Teta"
            frmMain.dgvLayers.Rows(3).Cells(5).Value = "Bilinear"

            frmMain.dgvLayers.Rows(0).Cells(12).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(12).Value = 6.5
            frmMain.dgvLayers.Rows(2).Cells(12).Value = 12
            frmMain.dgvLayers.Rows(3).Cells(12).Value = 19

            frmMain.dgvLayers.Rows(0).Cells(13).Value = 0
            frmMain.dgvLayers.Rows(1).Cells(13).Value = 60
            frmMain.dgvLayers.Rows(2).Cells(13).Value = 60
            frmMain.dgvLayers.Rows(3).Cells(13).Value = 0

        End If
    End Sub
    ''' <summary>
    ''' Everything is written as text: "Single" into both combo boxes and "0.00" into five text
    ''' fields, so later reads of these fields start from a formatted zero rather than an empty
    ''' string.
    ''' </summary>
    Sub setLoadfg()
        frmMain.cmbAxleType.Text = "Single"
        frmMain.cmbTireType.Text = "Single"
        frmMain.txtDisAxle.Text = "0.00"
        frmMain.txtDisTire.Text = "0.00"
        frmMain.txtXNonlinear.Text = "0.00"
        frmMain.txtYNonlinear.Text = "0.00"
        frmMain.txtSlopeNonlinear.Text = "0.00"
    End Sub

End Module
