''' <summary>
''' Loads, saves and reports the layer, load, point and damage-model input held on frmMain, working
''' directly on the form's controls through Visual Basic file-number I/O. Newb puts default values
''' on the form. saveb checks the grids for blank cells and writes every field in a fixed order to a
''' temporary file, then moves that file over the chosen one. openb reads the same fields back in
''' the same order, so a field added to one routine must be added to the other at the same place.
''' writeReport and WriteDesignReport print text reports of the inputs with either dgvResults or the
''' damage and design grids. All four file routines use file number 1 and close it in Finally, so
''' only one of them can have a file open at a time.
''' </summary>
Module mdlButton
    ''' <summary>
    ''' True only while openb is filling the form from a file. openb clears it after the last field
    ''' and again in Finally, so it is False again after a read that fails partway.
    ''' </summary>
    Public InputFlag As Boolean
    ''' <summary>
    ''' Resets frmMain to a new default problem: no title, imperial units, one layer row, a single
    ''' axle with dual tires, zero nonlinear values, and one XY point and one Z point. Only the
    ''' controls set here change; every other control keeps what it held.
    ''' </summary>
    Public Sub Newb()
        frmMain.txtTitle.Text = ""
        frmMain.rbEMPERICAL.Checked = True
        ' Keeps one row in the layer grid. The cells of that row are not set here.
        frmMain.dgvLayers.RowCount = 1
        frmMain.txtTP.Text = "100.00"
        frmMain.txtRADI.Text = "6.00"
        Dim TL As Single
        ' Tire weight is contact pressure times contact area, pi r^2, with pi taken as 3.14159.
        ' Example: 100 x 3.14159 x 6^2 = 11309.724, which the two-decimal Format on the next line
        ' shows as 11309.72.
        TL = CSng(frmMain.txtTP.Text) * 3.14159 * (CSng(frmMain.txtRADI.Text) ^ 2)
        frmMain.txtTW.Text = Format(TL, "0.00")
        frmMain.cmbAxleType.Text = "Single"
        frmMain.cmbTireType.Text = "Dual"
        ' The numbers are converted to text with the current culture, so the decimal point of 13.5
        ' follows the system's number format.
        frmMain.txtDisAxle.Text = 13.5
        frmMain.txtDisTire.Text = 72
        ' The nonlinear load point and slope all start at zero.
        frmMain.txtXNonlinear.Text = 0
        frmMain.txtYNonlinear.Text = 0
        frmMain.txtSlopeNonlinear.Text = 0
        frmMain.dgvXYpoints.RowCount = 1
        ' Setting 2 and then 1 makes the value change even when it already held 1, so any
        ' ValueChanged handler on txtNXY runs whatever the starting value was.
        frmMain.txtNXY.Value = 2
        frmMain.txtNXY.Value = 1
        frmMain.dgvZpoints.RowCount = 1
        ' The same two-step set as for txtNXY, here for the Z point count.
        frmMain.txtNZ.Value = 2
        frmMain.txtNZ.Value = 1
    End Sub

    ''' <summary>
    ''' Fills the form from an input file written by saveb, one read per field in saveb's
    ''' order. A field that fails to convert, or a row the grids don't have, throws, and the Catch
    ''' shows the message. Fields before that point are already on the form, and the rest of the
    ''' file stays unread.
    ''' </summary>
    Sub openb()
        ' Any exception from the file or from a form control lands in the Catch below. Finally
        ' then closes file 1 and clears InputFlag.
        Try

            'Declare variables
            Dim txt As String
            Dim i As Integer
            '_____________________________________________________
            frmMain.OFD.Filter = "NonPAS Input File(*.npas)|*.npas"
            ' The dialog opens with the name Pav, and the filter lists only .npas files.
            frmMain.OFD.FileName = "Pav"
            'select file
            If frmMain.OFD.ShowDialog() <> DialogResult.OK Then Exit Sub
            'Input file
            FileOpen(1, frmMain.OFD.FileName, OpenMode.Input)
            ' Set after the dialog returns OK, so a cancelled dialog never raises the flag.
            InputFlag = True   'Begin read input file
            '_____________________________________________________
            'GENERAL INFORMATION
            'Title
            ' The whole line, since saveb writes the title as it is and it may hold a comma.
            txt = LineInput(1)
            frmMain.txtTitle.Text = txt
            'System of Unites
            Input(1, txt)
            ' The unit names must match what saveb wrote exactly, including the spelling
            ' Imperical. Any other text leaves both radio buttons as they were.
            If txt = "SI" Then
                frmMain.rbSI.Checked = True
            ElseIf txt = "Imperical" Then
                frmMain.rbEMPERICAL.Checked = True
            End If
            'Maximum number of iterations
            Input(1, txt)
            ' The string is converted implicitly to the control's Decimal Value. Text that is not
            ' a number, or a number outside the control's Minimum and Maximum, throws and ends the
            ' read here.
            frmMain.udMNOI.Value = txt
            'Tolerance for Nonlinear Analysis
            Input(1, txt)
            frmMain.udTFNA.Value = txt
            'Atmospheric pressure
            Input(1, txt)
            ' Kept as the text read, with no numeric conversion.
            frmMain.txtP0.Text = txt
            'Method of Stress modification
            Input(1, txt)
            ' Same conversion and range rule as udMNOI.
            frmMain.udNonlinearMethod.Value = txt
            'Primary stress
            Dim bnT As Boolean
            Input(1, bnT)
            ' bnT serves both check boxes. Each Input overwrites it before the value is used.
            frmMain.chbPriStress.Checked = bnT
            'MEDesign
            Input(1, bnT)
            frmMain.chbMEDesign.Checked = bnT
            '________________________________________________________________
            'Layer Specifications
            'number of layers
            Input(1, txt)
            ' The count sizes the grid before any cell is read. CType throws on text that is not a
            ' whole number, and RowCount rejects a negative count.
            frmMain.dgvLayers.RowCount = CType(txt, Integer)
            ' The layer choices in dgvDModel column 1 follow the layer count read, as after Load.
            CType(frmMain.dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Clear()
            ' Example: a count of 3 fills the combo column with "1", "2" and "3", in that order.
            ' This happens before dgvDModel's cells are filled further down.
            For i = 1 To frmMain.dgvLayers.RowCount
                CType(frmMain.dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Add(CStr(i))
            Next
            ' saveb writes one cell per line, row by row, across the grid's ColumnCount columns.
            ' The file therefore lines up only with a grid that has the same number of columns as
            ' when it was saved.
            For i = 0 To frmMain.dgvLayers.RowCount - 1
                For j = 0 To frmMain.dgvLayers.ColumnCount - 1
                    Input(1, txt)
                    ' The cells receive strings, whatever type they held before saving.
                    frmMain.dgvLayers.Rows(i).Cells(j).Value = txt
                Next
            Next
            '________________________________________________________________
            'Load specification
            Dim num As Single
            ' Load values are read as Single and assigned back as text, so the box shows the
            ' number's own string form. Example: 100.00 in the file returns as 100, and 6.50
            ' returns as 6.5.
            Input(1, num)
            frmMain.txtTP.Text = num
            Input(1, num)
            frmMain.txtRADI.Text = num
            Input(1, num)
            ' The tire weight comes from the file. It is not recomputed from pressure and radius
            ' as Newb does.
            frmMain.txtTW.Text = num
            Input(1, num)
            frmMain.txtLoadR.Text = num
            Input(1, num)
            ' Decodes saveb's axle code: 1 is Single, 2 is Tandem, 3 is Tridem. These whole
            ' numbers compare exactly as Single values.
            If num = 1 Then
                txt = "Single"
            ElseIf num = 2 Then
                txt = "Tandem"
            ElseIf num = 3 Then
                txt = "Tridem"
            End If
            frmMain.cmbAxleType.Text = txt
            Input(1, num)
            ' Decodes the tire code: 1 is Single, 2 is Dual.
            If num = 1 Then
                txt = "Single"
            ElseIf num = 2 Then
                txt = "Dual"
            End If
            frmMain.cmbTireType.Text = txt
            Input(1, num)
            frmMain.txtDisAxle.Text = num
            Input(1, num)
            frmMain.txtDisTire.Text = num

            'Nonlinear related variable
            Input(1, num)
            ' These three values end the load block; the next Input starts on the XY point count.
            frmMain.txtXNonlinear.Text = num
            Input(1, num)
            frmMain.txtYNonlinear.Text = num
            Input(1, num)
            frmMain.txtSlopeNonlinear.Text = num
            '________________________________________________________________
            'Specifications of the points
            'X, Y points
            Input(1, num)
            ' Setting the count must leave dgvXYpoints with at least that many rows, because the
            ' loop below indexes Rows(i) directly.
            frmMain.txtNXY.Value = CType(num, Decimal)
            ' Example: with 2 points, the file holds six numbers here, three per row for cells 0,
            ' 1 and 2, in the order saveb's point lines wrote them.
            For i = 0 To frmMain.txtNXY.Value - 1
                For j = 0 To 2
                    Input(1, num)
                    frmMain.dgvXYpoints.Rows(i).Cells(j).Value = num
                Next
            Next

            'Z points
            Input(1, num)
            ' Z points follow the same pattern, with two cells per row.
            frmMain.txtNZ.Value = CType(num, Decimal)
            For i = 0 To frmMain.txtNZ.Value - 1
                For j = 0 To 1
                    Input(1, num)
                    frmMain.dgvZpoints.Rows(i).Cells(j).Value = num
                Next
            Next
            '________________________________________________________________
            'Damage Models
            Input(1, num)
            'If there is no damage analysis
            If num = 0 Then
            Else
                'define the rowcount of the data grid view
                frmMain.dgvDXY.RowCount = CType(num, Integer)
                ' The For bound num - 1 is evaluated once, when the loop starts. Reading cell
                ' values into num inside the loop therefore does not change how many rows are
                ' read. Example: a count of 2 reads six values, and num afterwards holds the last
                ' of them.
                For i = 0 To num - 1
                    For j = 0 To 2 Step 1
                        Input(1, num)
                        ' Damage point cells get Single values, unlike the model grid below, which
                        ' gets strings.
                        frmMain.dgvDXY.Rows(i).Cells(j).Value = num
                    Next
                Next
                ' The model count follows the point rows directly, as saveb writes it.
                Input(1, num)
                frmMain.dgvDModel.RowCount = CType(num, Integer)
                For i = 0 To frmMain.dgvDModel.RowCount - 1
                    ' One string field per cell across the grid's ColumnCount, matching saveb,
                    ' which writes each model cell on its own line.
                    For j = 0 To frmMain.dgvDModel.ColumnCount - 1
                        Input(1, txt)
                        frmMain.dgvDModel.Rows(i).Cells(j).Value = txt
                    Next
                Next
            End If

            '_________________________________________________________________
            'finish input file
1000:
            ' Cleared here for the normal path; Finally clears it again on every exit.
            InputFlag = False

            ' mylayer holds the single file number 1 for the array form of FileClose.
            Dim mylayer(0 To 0) As Integer
            mylayer(0) = 1
            FileClose(mylayer)
            ' Exit Sub inside Try still runs Finally, which calls FileClose(1) once more.
            Exit Sub

        Catch ex As Exception
            ' Err.Description carries the caught exception's message, such as a conversion or
            ' out-of-range error for the field that was being read when the read stopped.
            MsgBox(Err.Description,
                    vbOKOnly + vbExclamation,
                    Title:="NonPAS")
        Finally
            ' Runs on every exit from the Try, including the early return when the dialog is
            ' cancelled.
            FileClose(1)
            InputFlag = False
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form to an .npas file in exactly the order openb reads it. Each field goes on its
    ''' own line, except the load and point lines, which hold several values. A blank cell in the
    ''' layer, point or damage grids stops the save with a message before anything reaches the
    ''' chosen file.
    ''' </summary>
    Sub saveb()
        ' Any exception shows its message. Finally closes file 1 and removes the temporary file,
        ' whatever the outcome.
        Try
            'Declare variables
            Dim txt As String
            Dim i As Integer
            '_____________________________________________________
            frmMain.SFD.Filter = "NonPAS Input File(*.npas)|*.npas"
            ' The save dialog opens with the name Pav and lists only .npas files.
            frmMain.SFD.FileName = "Pav"
            'select file
            If frmMain.SFD.ShowDialog() <> DialogResult.OK Then Exit Sub
            'Input file
            ' Written beside the chosen file and moved over it only when complete, so a save that
            ' stops at a blank cell leaves the chosen file as it was.
            FileOpen(1, frmMain.SFD.FileName & ".tmp", OpenMode.Output)

            '_____________________________________________________
            'GENERAL INFORMATION
            'Title
            PrintLine(1, frmMain.txtTitle.Text)

            'System of Unites
            If frmMain.rbSI.Checked = True Then
                ' The exact strings SI and Imperical are what openb compares against when reading
                ' the units back.
                PrintLine(1, "SI")
            ElseIf frmMain.rbEMPERICAL.Checked = True Then
                PrintLine(1, "Imperical")
            End If

            'Maximum number of iterations
            PrintLine(1, frmMain.udMNOI.Value)

            'Tolerance for Nonlinear Analysis
            PrintLine(1, frmMain.udTFNA.Value)

            'Atmospheric pressure
            PrintLine(1, frmMain.txtP0.Text)

            'Method of Stress modification
            PrintLine(1, frmMain.udNonlinearMethod.Value)

            'Primary stress
            PrintLine(1, frmMain.chbPriStress.Checked)

            'MEDesign
            PrintLine(1, frmMain.chbMEDesign.Checked)
            '________________________________________________________________
            'Layer Specifications
            'number of layers
            PrintLine(1, frmMain.dgvLayers.RowCount)
            ' All layer rows are checked before the first layer cell is written, so a blank cell
            ' in the last row still stops the save.
            For i = 0 To frmMain.dgvLayers.RowCount - 1
                'Error check before move to the checking
                For j = 0 To 12
                    ' Only columns 0 through 12 are checked. CStr turns an empty cell's Nothing
                    ' into an empty string, so a cell that was never edited counts as blank.
                    If CStr(frmMain.dgvLayers.Rows(i).Cells(j).Value) = "" Then
                        MsgBox("Some Data related to Layer Specification are invalid. Enter a valid or zero value and try again.",
                                      vbOKOnly + vbExclamation, Title:="PANA 1.00")
                        ' Exit Sub still runs Finally, which closes and deletes the partial file.
                        Exit Sub
                    End If
                Next
            Next
            ' One cell per line, row by row across all columns. This is the shape openb's nested
            ' loop reads back.
            For i = 0 To frmMain.dgvLayers.RowCount - 1
                For j = 0 To frmMain.dgvLayers.ColumnCount - 1

                    ' CStr writes each cell as text, so openb gets back the same characters, now
                    ' as strings.
                    PrintLine(1, CStr(frmMain.dgvLayers.Rows(i).Cells(j).Value))
                Next
            Next
            '________________________________________________________________
            'Load specification
            Dim LType, TType As Byte
            ' Four load values on one line. PrintLine puts each into its own print zone, and openb
            ' reads them back one at a time with Input into a Single, so each must hold a number.
            PrintLine(1, frmMain.txtTP.Text, frmMain.txtRADI.Text, frmMain.txtTW.Text, frmMain.txtLoadR.Text)
            ' Axle names are stored as codes that openb maps back: 1, 2 and 3 for Single, Tandem
            ' and Tridem. Text that matches none of them leaves LType at its initial 0.
            If frmMain.cmbAxleType.Text = "Single" Then
                LType = 1
            ElseIf frmMain.cmbAxleType.Text = "Tandem" Then
                LType = 2
            ElseIf frmMain.cmbAxleType.Text = "Tridem" Then
                LType = 3
            End If
            ' Tire codes are 1 for Single and 2 for Dual. Any other text leaves TType at 0.
            If frmMain.cmbTireType.Text = "Single" Then
                TType = 1
            ElseIf frmMain.cmbTireType.Text = "Dual" Then
                TType = 2
            End If
            ' The two codes and the two spacings share one line, which openb reads as four
            ' numbers.
            PrintLine(1, LType, TType, frmMain.txtDisAxle.Text, frmMain.txtDisTire.Text)

            'Nonlinear data
            PrintLine(1, frmMain.txtXNonlinear.Text, frmMain.txtYNonlinear.Text, frmMain.txtSlopeNonlinear.Text)
            '________________________________________________________________
            'Specifications of the points
            'X, Y points
            For i = 0 To frmMain.txtNXY.Value - 1
                'Error check before moving to the checking
                For j = 0 To frmMain.dgvXYpoints.ColumnCount - 1
                    ' Checks rows up to the count in txtNXY, across every column of the grid. The
                    ' same row range is written further down.
                    If CStr(frmMain.dgvXYpoints.Rows(i).Cells(j).Value) = "" Then
                        MsgBox("Some data related to Points Coordinate in XY direction are invalid. Enter a valid value and try again.",
                                      vbOKOnly + vbExclamation, Title:="PANA 1.00")
                        Exit Sub
                    End If
                Next
            Next
            'Z points
            For i = 0 To frmMain.txtNZ.Value - 1
                'Error check before moving to the checking
                For j = 0 To frmMain.dgvZpoints.ColumnCount - 1
                    ' The same check for the Z grid, limited to the txtNZ rows.
                    If CStr(frmMain.dgvZpoints.Rows(i).Cells(j).Value) = "" Then
                        MsgBox("Some data related to Points Coordinate in Z direction are invalid. Enter a valid value and try again.",
                                      vbOKOnly + vbExclamation, Title:="PANA 1.00")
                        Exit Sub
                    End If
                Next
            Next

            'X, Y points
            PrintLine(1, frmMain.txtNXY.Value)
            ' Each XY row goes on one line with three cells, matching openb's three reads per row.
            For i = 0 To frmMain.txtNXY.Value - 1
                PrintLine(1, CStr(frmMain.dgvXYpoints.Rows(i).Cells(0).Value), CStr(frmMain.dgvXYpoints.Rows(i).Cells(1).Value),
                             CStr(frmMain.dgvXYpoints.Rows(i).Cells(2).Value))
            Next
            'Z points
            PrintLine(1, frmMain.txtNZ.Value)
            For i = 0 To frmMain.txtNZ.Value - 1
                ' Each Z row goes on one line with two cells, matching openb's two reads per row.
                PrintLine(1, CStr(frmMain.dgvZpoints.Rows(i).Cells(0).Value), CStr(frmMain.dgvZpoints.Rows(i).Cells(1).Value))
            Next
            '________________________________________________________________
            'Damage model
            'number of damage models
            'Error check before moving to the checking
            If frmMain.dgvDXY.RowCount = 0 Then

            Else
                ' Every damage point row is checked, using the grid's full RowCount rather than a
                ' spinner count.
                For i = 0 To frmMain.dgvDXY.RowCount - 1
                    For j = 0 To frmMain.dgvDXY.ColumnCount - 1
                        If CStr(frmMain.dgvDXY.Rows(i).Cells(j).Value) = "" Then
                            MsgBox("Some data related to Points Coordinate in XY direction are invalid. Enter a valid value and try again.",
                                          vbOKOnly + vbExclamation, Title:="PANA 1.00")
                            Exit Sub
                        End If
                    Next
                Next
            End If


10:
            ' The model grid is checked against its own row count, even when there are no damage
            ' points.
            If frmMain.dgvDModel.RowCount = 0 Then

            Else
                For i = 0 To frmMain.dgvDModel.RowCount - 1
                    For j = 0 To frmMain.dgvDModel.ColumnCount - 1
                        If CStr(frmMain.dgvDModel.Rows(i).Cells(j).Value) = "" Then
                            MsgBox("Some data related to Points Coordinate in Z direction are invalid. Enter a valid value and try again.",
                                       vbOKOnly + vbExclamation, Title:="PANA 1.00")
                            Exit Sub
                        End If
                    Next
                Next
            End If

            'For dmaage model the XY point coordinates
20:
            ' openb reads this count first. Zero tells it there is no damage data, and it reads
            ' nothing further.
            PrintLine(1, frmMain.dgvDXY.RowCount)
            If frmMain.dgvDXY.RowCount = 0 Then

            Else

                ' Each damage point row goes on one line with three cells.
                For i = 0 To frmMain.dgvDXY.RowCount - 1
                    PrintLine(1, CStr(frmMain.dgvDXY.Rows(i).Cells(0).Value), CStr(frmMain.dgvDXY.Rows(i).Cells(1).Value),
                    CStr(frmMain.dgvDXY.Rows(i).Cells(2).Value))
                Next
            End If

            'For dmaage model the Z point coordinates
30:
            ' The model count is written in every case, even when the point count above is zero.
            PrintLine(1, frmMain.dgvDModel.RowCount)

            ' Model rows are written only when there are damage points, and the test is on dgvDXY,
            ' not dgvDModel. openb reads the model section under the same condition, so the writer
            ' and the reader stay aligned.
            If frmMain.dgvDXY.RowCount = 0 Then

            Else
                For i = 0 To frmMain.dgvDModel.RowCount - 1
                    For j = 0 To frmMain.dgvDModel.ColumnCount - 1
                        ' One cell per line, the shape openb reads as one string per cell.
                        PrintLine(1, CStr(frmMain.dgvDModel.Rows(i).Cells(j).Value))
                    Next
                Next
            End If

40:
            Dim mylayer(0 To 0) As Integer
            mylayer(0) = 1
            ' Closed before the move, so that all data is written out and the temporary file is no
            ' longer held open.
            FileClose(mylayer)
            ' Overwrite True replaces an existing file at the chosen path. This is the only step
            ' that touches that path.
            My.Computer.FileSystem.MoveFile(frmMain.SFD.FileName & ".tmp", frmMain.SFD.FileName, True)
            ' Finally still runs: FileClose(1) on the number just closed, and IO.File.Delete on a
            ' temporary file the move has already removed, which File.Delete accepts without
            ' error.
            Exit Sub

        Catch ex As Exception
            ' Reached for write and move failures as well as for bad control values. A failure
            ' before MoveFile completes leaves the chosen file as it was.
            MsgBox(Err.Description,
                    vbOKOnly + vbExclamation,
                    Title:="NonPAS")
        Finally
            FileClose(1)
            ' Removes the partial or leftover temporary file on every exit path, including the
            ' returns after a blank cell is found.
            IO.File.Delete(frmMain.SFD.FileName & ".tmp")
        End Try
    End Sub

    ''' <summary>
    ''' Writes a plain-text report: the form's inputs, the tire layout worked out from axle and tire
    ''' type, the point grids, and every row of dgvResults split into six tables. It writes straight
    ''' to the chosen file, so a failure partway leaves a partly written report.
    ''' </summary>
    Sub writeReport()
        Try
            Dim myString As String

            'Select file
            frmMain.SFD.Filter = "Report File(*.txt)|*.txt"
            ' The dialog opens with the name Report and lists only .txt files.
            frmMain.SFD.FileName = "Report"
            'select file
            If frmMain.SFD.ShowDialog() <> DialogResult.OK Then Exit Sub
            'Input file
            FileOpen(1, frmMain.SFD.FileName, OpenMode.Output)


            'Report the general information
            PrintLine(1, "=====================================================General Properties")
            PrintLine(1, frmMain.txtTitle.Text)
            myString = ""
            ' The unit block is built as one string with CRLF separators and printed by a single
            ' PrintLine after the If. With neither radio button checked, myString stays empty and
            ' that PrintLine gives a blank line.
            If frmMain.rbSI.Checked = True Then
                PrintLine(1, "System of units: SI")
                myString = "Pressure in KPa" & vbCrLf
                myString = myString & "Radius in mm" & vbCrLf
                myString = myString & "Modolus in kPa" & vbCrLf
                myString = myString & "Thickness in mm" & vbCrLf
                myString = myString & "Dencity in KN/m^3" & vbCrLf
                myString = myString & "Deflection in mm" & vbCrLf
                myString = myString & "Stress in kPa" & vbCrLf
                myString = myString & "Strain in Microstrain"

            ElseIf frmMain.rbEMPERICAL.Checked = True Then
                PrintLine(1, "System of units: Imperical")
                myString = "Pressure in Psi" & vbCrLf
                myString = myString & "Radius in inch" & vbCrLf
                myString = myString & "Modolus in Psi" & vbCrLf
                myString = myString & "Thickness in inch" & vbCrLf
                myString = myString & "Density in lb/in^3" & vbCrLf
                myString = myString & "Deflection in inch" & vbCrLf
                myString = myString & "Stress in Psi" & vbCrLf
                myString = myString & "Strain in Microstrain"

            End If
            PrintLine(1, myString)
            ' Each value is joined directly after its label, with no space.
            PrintLine(1, "Maximum No. of Iterations:" & frmMain.udMNOI.Value)
            PrintLine(1, "Tolerance for nonlinear analysis:" & frmMain.udTFNA.Value)
            PrintLine(1, "Atmospheric pressure:" & frmMain.txtP0.Text)
            PrintLine(1, "Method of stress modification for nonlinear analysis:" & frmMain.udNonlinearMethod.Value)
            PrintLine(1, "")
            'Report the layer specification
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>LAYERS SPECIFICATIONS<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Layer No." & Chr(9) & " Mr           PR          TH             Nonlinear      Model       Density           K0            K1            K2            K3            K4           Z NonLinear   PHI")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            ' Each layer cell is followed by nine spaces, so the cells line up under the header
            ' only when the values have similar widths.
            For i = 0 To frmMain.dgvLayers.RowCount - 1
                myString = ""
                For j = 0 To frmMain.dgvLayers.ColumnCount - 1
                    myString = myString & CStr(frmMain.dgvLayers.Rows(i).Cells(j).Value) & "         "
                Next
                PrintLine(1, myString)

            Next
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")

            'Report the layer specification
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>LOAD<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "----------------------------------------------------Tire information")
            ' With two items, PrintLine puts the value in the next print zone after the label
            ' instead of joining the two.
            PrintLine(1, "Contact pressure:", frmMain.txtTP.Text)
            PrintLine(1, "contact radius:", frmMain.txtRADI.Text)
            PrintLine(1, "Tire weight:", frmMain.txtTW.Text)
            PrintLine(1, "----------------------------------------------------Tires Configuration")
            PrintLine(1, "Axle type:", frmMain.cmbAxleType.Text)
            PrintLine(1, "Tire typr:", frmMain.cmbTireType.Text)
            PrintLine(1, "Spacing between axles:", frmMain.txtDisAxle.Text)
            PrintLine(1, "Spacing between dual tires:", frmMain.txtDisTire.Text)
            PrintLine(1, "----------------------------------------------------Nonlinear related Specification of Loading")
            PrintLine(1, "X coordinate for nonlinear analysis:", frmMain.txtXNonlinear.Text)
            PrintLine(1, "Y coordinate for nonlinear analysis:", frmMain.txtYNonlinear.Text)
            PrintLine(1, "Slope of load distribution:", frmMain.txtSlopeNonlinear.Text)

            PrintLine(1, "")

            ' Tires are placed with X along the axle spacing and Y along the dual spacing, and the
            ' first tire at the origin. Example: Tridem Dual with axle spacing 13.5 and dual
            ' spacing 72 gives X = 0.00, 13.50, 27.00 and Y = 0.00 or 72.00. A combination that
            ' matches none of the six branches prints no tire lines.
            If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 1")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then
                PrintLine(1, "Number of tires: 2")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", "0.00")
                ' The spacings are text converted to Single, so a spacing that is not a number
                ' throws here and the report ends in the Catch.
                PrintLine(1, "Y coordinate for the 2nd tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 2")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then
                ' Tandem Dual lists both tires of the first axle, then both of the second: (0, 0),
                ' (0, d), (a, 0), (a, d), where a is the axle spacing and d is the dual spacing.
                PrintLine(1, "Number of tires: 4")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "Y coordinate for the 2nd tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 3rd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
                PrintLine(1, "X coordinate for the 4th tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 4th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 3")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
                ' The third axle sits at twice the axle spacing. Example: 2 x 13.5 prints as
                ' 27.00.
                PrintLine(1, "X coordinate for the 3rd tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then
                ' Tridem Dual lists the three tires at Y = 0 first, then the three at the dual
                ' spacing, each set at X = 0, a and 2a.
                PrintLine(1, "Number of tires: 6")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "X coordinate for the 3rd tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
                PrintLine(1, "X coordinate for the 4th tire:", "0.00")
                PrintLine(1, "Y coordinate for the 4th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 5th tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 5th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 6th tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 6th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            End If

            'Report the specifications related to the response points

            PrintLine(1, "")
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>RESPONSE POINTS<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "-----------------------------------------------------")
            PrintLine(1, "Point No.           X          Y ")
            PrintLine(1, "-----------------------------------------------------")
            ' Lists every row of the grid, not just the txtNXY count that saveb uses.
            For i = 0 To frmMain.dgvXYpoints.RowCount - 1
                myString = ""
                For j = 0 To frmMain.dgvXYpoints.ColumnCount - 1
                    myString = myString & CStr(frmMain.dgvXYpoints.Rows(i).Cells(j).Value) & "               "
                Next
                PrintLine(1, myString)
            Next
            PrintLine(1, "-----------------------------------------------------")
            PrintLine(1, "")

            PrintLine(1, "----------------------------------------")
            PrintLine(1, "Point No.           Z")
            PrintLine(1, "----------------------------------------")
            ' The Z table likewise takes every row of dgvZpoints.
            For i = 0 To frmMain.dgvZpoints.RowCount - 1
                myString = ""
                For j = 0 To frmMain.dgvZpoints.ColumnCount - 1
                    myString = myString & CStr(frmMain.dgvZpoints.Rows(i).Cells(j).Value) & "               "
                Next
                PrintLine(1, myString)
            Next
            PrintLine(1, "----------------------------------------")
            PrintLine(1, "")
            'Report the Responses
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>RESPONSES<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            'Repliort the results of Normal Stress
            PrintLine(1, "----------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z             X Stress   Y Stress   ZStress   X Strain  Y Strain   Z Strain")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            ' Each results table repeats cells 0 to 3, the point number and its coordinates
            ' according to the header. Then come that table's own columns: 4 to 9 here, and 10 to
            ' 15, 16 to 18, 19 to 24, 25 to 30 and 31 to 34 in the tables below.
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                ' The cell objects go to PrintLine as they are, each in its own print zone, so
                ' column widths follow the print zones rather than the header spacing.
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                          frmMain.dgvResults.Rows(i).Cells(1).Value,
                          frmMain.dgvResults.Rows(i).Cells(2).Value,
                          frmMain.dgvResults.Rows(i).Cells(3).Value,
                          frmMain.dgvResults.Rows(i).Cells(4).Value,
                          frmMain.dgvResults.Rows(i).Cells(5).Value,
                          frmMain.dgvResults.Rows(i).Cells(6).Value,
                          frmMain.dgvResults.Rows(i).Cells(7).Value,
                          frmMain.dgvResults.Rows(i).Cells(8).Value,
                          frmMain.dgvResults.Rows(i).Cells(9).Value)
            Next
            'Report the results of Shear Stress
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "----------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z             XY Shear SS   XZ Shear SS   YZ Shear SS   SXY Shear ST  XZ Shear ST   YZ Shear ST")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                          frmMain.dgvResults.Rows(i).Cells(1).Value,
                          frmMain.dgvResults.Rows(i).Cells(2).Value,
                          frmMain.dgvResults.Rows(i).Cells(3).Value,
                          frmMain.dgvResults.Rows(i).Cells(10).Value,
                          frmMain.dgvResults.Rows(i).Cells(11).Value,
                          frmMain.dgvResults.Rows(i).Cells(12).Value,
                          frmMain.dgvResults.Rows(i).Cells(13).Value,
                          frmMain.dgvResults.Rows(i).Cells(14).Value,
                          frmMain.dgvResults.Rows(i).Cells(15).Value)
            Next

            'Report the results of Deflection
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "--------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z            X Deflection  Y Deflection  Z Deflection")
            PrintLine(1, "--------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                          frmMain.dgvResults.Rows(i).Cells(1).Value,
                          frmMain.dgvResults.Rows(i).Cells(2).Value,
                          frmMain.dgvResults.Rows(i).Cells(3).Value,
                          frmMain.dgvResults.Rows(i).Cells(16).Value,
                          frmMain.dgvResults.Rows(i).Cells(17).Value,
                          frmMain.dgvResults.Rows(i).Cells(18).Value)
            Next

            'report the principal stress
            PrintLine(1, "--------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z             1st P SS      2nd P SS      3rd P SS       1st P ST      2nd P ST     3rd P ST")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                          frmMain.dgvResults.Rows(i).Cells(1).Value,
                          frmMain.dgvResults.Rows(i).Cells(2).Value,
                          frmMain.dgvResults.Rows(i).Cells(3).Value,
                          frmMain.dgvResults.Rows(i).Cells(19).Value,
                          frmMain.dgvResults.Rows(i).Cells(20).Value,
                          frmMain.dgvResults.Rows(i).Cells(21).Value,
                          frmMain.dgvResults.Rows(i).Cells(22).Value,
                          frmMain.dgvResults.Rows(i).Cells(23).Value,
                          frmMain.dgvResults.Rows(i).Cells(24).Value)
            Next
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")

            'report various shear stress sum and difference
            PrintLine(1, "")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z             1st Shear ss  2nd Shear ss  3rd Shear SS  1st Shear ST  2nd Shear ST  3rd Shear ST")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                          frmMain.dgvResults.Rows(i).Cells(1).Value,
                          frmMain.dgvResults.Rows(i).Cells(2).Value,
                          frmMain.dgvResults.Rows(i).Cells(3).Value,
                          frmMain.dgvResults.Rows(i).Cells(25).Value,
                          frmMain.dgvResults.Rows(i).Cells(26).Value,
                          frmMain.dgvResults.Rows(i).Cells(27).Value,
                          frmMain.dgvResults.Rows(i).Cells(28).Value,
                          frmMain.dgvResults.Rows(i).Cells(29).Value,
                          Format(frmMain.dgvResults.Rows(i).Cells(30).Value))
            Next
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")

            'Report normal stress, shear stress and HTPS in layers
            PrintLine(1, "")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Point No.  X             Y             Z             Max Shear ss  Oct Normal ss  Oct shear ss  HTPS")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvResults.Rows.Count - 1
                PrintLine(1, frmMain.dgvResults.Rows(i).Cells(0).Value,
                        frmMain.dgvResults.Rows(i).Cells(1).Value,
                        frmMain.dgvResults.Rows(i).Cells(2).Value,
                        frmMain.dgvResults.Rows(i).Cells(3).Value,
                        frmMain.dgvResults.Rows(i).Cells(31).Value,
                        frmMain.dgvResults.Rows(i).Cells(32).Value,
                        frmMain.dgvResults.Rows(i).Cells(33).Value,
                        frmMain.dgvResults.Rows(i).Cells(34).Value)
            Next
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")

            ' Closed here on success; Finally calls FileClose(1) again on every exit.
            FileClose(1)
            Exit Sub

        Catch ex As Exception
            ' A failure leaves the report as far as it had been written when the exception was
            ' thrown.
            MsgBox(Err.Description,
                      vbOKOnly + vbExclamation,
                      Title:="NonPAS")
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the design report. It has the same general, layer and load sections as writeReport,
    ''' plus the load repetition count, then the damage points, the damage models and one line per
    ''' model from dgvDesignResults. Design rows are taken by the model grid's row count, so
    ''' dgvDesignResults needs at least that many rows.
    ''' </summary>
    Sub WriteDesignReport()
        Try
            Dim myString As String

            'Select file
            frmMain.SFD.Filter = "Report File(*.txt)|*.txt"
            frmMain.SFD.FileName = "Report"
            'select file
            If frmMain.SFD.ShowDialog() <> DialogResult.OK Then Exit Sub
            'Input file
            FileOpen(1, frmMain.SFD.FileName, OpenMode.Output)


            'Report the general information
            PrintLine(1, "=====================================================General Properties")
            PrintLine(1, frmMain.txtTitle.Text)
            myString = ""
            ' The same unit block as writeReport, printed by one PrintLine after the If.
            If frmMain.rbSI.Checked = True Then
                PrintLine(1, "System of units: SI")
                myString = "Pressure in KPa" & vbCrLf
                myString = myString & "Radius in mm" & vbCrLf
                myString = myString & "Modolus in kPa" & vbCrLf
                myString = myString & "Thickness in mm" & vbCrLf
                myString = myString & "Dencity in KN/m^3" & vbCrLf
                myString = myString & "Deflection in mm" & vbCrLf
                myString = myString & "Stress in kPa" & vbCrLf
                myString = myString & "Strain in Microstrain"

            ElseIf frmMain.rbEMPERICAL.Checked = True Then
                PrintLine(1, "System of units: Imperical")
                myString = "Pressure in Psi" & vbCrLf
                myString = myString & "Radius in inch" & vbCrLf
                myString = myString & "Modolus in Psi" & vbCrLf
                myString = myString & "Thickness in inch" & vbCrLf
                myString = myString & "Density in lb/in^3" & vbCrLf
                myString = myString & "Deflection in inch" & vbCrLf
                myString = myString & "Stress in Psi" & vbCrLf
                myString = myString & "Strain in Microstrain"

            End If
            PrintLine(1, myString)
            PrintLine(1, "Maximum No. of Iterations:" & frmMain.udMNOI.Value)
            PrintLine(1, "Tolerance for nonlinear analysis:" & frmMain.udTFNA.Value)
            PrintLine(1, "Atmospheric pressure:" & frmMain.txtP0.Text)
            PrintLine(1, "Method of stress modification for nonlinear analysis:" & frmMain.udNonlinearMethod.Value)
            PrintLine(1, "")
            'Report the layer specification
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>LAYERS SPECIFICATIONS<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Layer No." & Chr(9) & " Mr           PR          TH             Nonlinear      Model       Density           K0            K1            K2            K3            K4           Z NonLinear   PHI")
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            For i = 0 To frmMain.dgvLayers.RowCount - 1
                myString = ""
                For j = 0 To frmMain.dgvLayers.ColumnCount - 1
                    myString = myString & CStr(frmMain.dgvLayers.Rows(i).Cells(j).Value) & "         "
                Next
                PrintLine(1, myString)

            Next
            PrintLine(1, "------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")

            'Report the layer specification
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>LOAD<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "----------------------------------------------------Tire information")
            PrintLine(1, "Contact pressure:", frmMain.txtTP.Text)
            PrintLine(1, "contact radius:", frmMain.txtRADI.Text)
            PrintLine(1, "Tire weight:", frmMain.txtTW.Text)
            ' Unlike writeReport, this report also states the load repetition count.
            PrintLine(1, "Number of load repitations:", frmMain.txtLoadR.Text)

            PrintLine(1, "----------------------------------------------------Tires Configuration")
            PrintLine(1, "Axle type:", frmMain.cmbAxleType.Text)
            PrintLine(1, "Tire typr:", frmMain.cmbTireType.Text)
            PrintLine(1, "Spacing between axles:", frmMain.txtDisAxle.Text)
            PrintLine(1, "Spacing between dual tires:", frmMain.txtDisTire.Text)
            PrintLine(1, "----------------------------------------------------Nonlinear related Specification of Loading")
            PrintLine(1, "X coordinate for nonlinear analysis:", frmMain.txtXNonlinear.Text)
            PrintLine(1, "Y coordinate for nonlinear analysis:", frmMain.txtYNonlinear.Text)
            PrintLine(1, "Slope of load distribution:", frmMain.txtSlopeNonlinear.Text)

            PrintLine(1, "")

            ' The tire coordinates follow the same branches and spacing rule as writeReport. For
            ' Single with Single, only the origin is printed.
            If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 1")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then
                PrintLine(1, "Number of tires: 2")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "Y coordinate for the 2nd tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 2")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then
                PrintLine(1, "Number of tires: 4")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "Y coordinate for the 2nd tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 3rd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
                PrintLine(1, "X coordinate for the 4th tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 4th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then
                PrintLine(1, "Number of tires: 3")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "X coordinate for the 3rd tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
            ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then
                PrintLine(1, "Number of tires: 6")
                PrintLine(1, "X coordinate for the 1st tire:", "0.00")
                PrintLine(1, "Y coordinate for the 1st tire:", "0.00")
                PrintLine(1, "X coordinate for the 2nd tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 2nd tire:", "0.00")
                PrintLine(1, "X coordinate for the 3rd tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 3rd tire:", "0.00")
                PrintLine(1, "X coordinate for the 4th tire:", "0.00")
                PrintLine(1, "Y coordinate for the 4th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 5th tire:", Format(CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 5th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
                PrintLine(1, "X coordinate for the 6th tire:", Format(2 * CType(frmMain.txtDisAxle.Text, Single), "0.00"))
                PrintLine(1, "Y coordinate for the 6th tire:", Format(CType(frmMain.txtDisTire.Text, Single), "0.00"))
            End If
            'Report the specifications related to the response points

            PrintLine(1, "")
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>RESPONSE POINTS<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "-----------------------------------------------------")
            PrintLine(1, "Point No.           X          Y ")
            PrintLine(1, "-----------------------------------------------------")
            ' This point table lists the damage analysis points from dgvDXY, not the response
            ' points from dgvXYpoints.
            For i = 0 To frmMain.dgvDXY.RowCount - 1
                myString = ""
                For j = 0 To frmMain.dgvDXY.ColumnCount - 1
                    myString = myString & CStr(frmMain.dgvDXY.Rows(i).Cells(j).Value) & "               "
                Next
                PrintLine(1, myString)
            Next
            PrintLine(1, "-----------------------------------------------------")
            PrintLine(1, "")

            PrintLine(1, "----------------------------------------")
            PrintLine(1, "")

            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>Damage Models<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "----------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Model#           Layer No.           Damage Model           F1           F2           F3")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            ' Six cells per model row, cells 0 through 5, following the header Model#, Layer No.,
            ' Damage Model, F1, F2 and F3.
            For i = 0 To frmMain.dgvDModel.Rows.Count - 1
                PrintLine(1, frmMain.dgvDModel.Rows(i).Cells(0).Value,
                      frmMain.dgvDModel.Rows(i).Cells(1).Value,
                      frmMain.dgvDModel.Rows(i).Cells(2).Value,
                      frmMain.dgvDModel.Rows(i).Cells(3).Value,
                      frmMain.dgvDModel.Rows(i).Cells(4).Value,
                      frmMain.dgvDModel.Rows(i).Cells(5).Value)
            Next
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")

            PrintLine(1, "")

            'Report Design Results
            PrintLine(1, ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>Design Results<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<")
            PrintLine(1, "----------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "Damage Model           Layer           CRT           CRV           F1           F2           F3           Allowable N           Damage")
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            ' Row i of dgvDesignResults is read for each model row i, so the two grids are paired
            ' by index.
            For i = 0 To frmMain.dgvDModel.Rows.Count - 1
                ' Allowable N is printed rounded to a whole number, whatever its size, so 2.6
                ' becomes 3. Damage, held as text in the
                ' grid, is read as a number and formatted with two decimals, so 0.004 prints as 0.00.
                PrintLine(1, frmMain.dgvDesignResults.Rows(i).Cells(0).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(1).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(2).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(3).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(4).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(5).Value,
                      frmMain.dgvDesignResults.Rows(i).Cells(6).Value,
                      Format(CDbl(frmMain.dgvDesignResults.Rows(i).Cells(7).Value), "0"),
                      Format(CDbl(frmMain.dgvDesignResults.Rows(i).Cells(8).Value), "0.00"))
            Next
            PrintLine(1, "--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
            PrintLine(1, "")

            ' Closed here on success; Finally closes file 1 again on every exit.
            FileClose(1)
            Exit Sub

        Catch ex As Exception
            ' A failure, such as a design cell whose text CDbl cannot convert, leaves the report
            ' as far as it had been written.
            MsgBox(Err.Description,
                   vbOKOnly + vbExclamation,
                   Title:="NonPAS")
        Finally
            FileClose(1)
        End Try
    End Sub

End Module
