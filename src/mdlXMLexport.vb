' Writes a results grid from the main form to a new Excel workbook through ClosedXML at a path the
' user picks. Each sub builds one "Results" sheet, with the grid's column headers in row 1 and its
' cell values below, all centred and bordered. It then saves the workbook and offers to open it,
' restoring the cursor on both the success and the error path. The two subs differ only in which
' grid they read and in the dialog's title and default file name.
Imports ClosedXML.Excel

Module mdlXMLexport
    ''' <summary>
    ''' Exports dgvResults; ExportMEDesign follows the same steps for dgvDesignResults.
    ''' </summary>
    Public Sub ExportDGW()
        frmMain.Cursor = Cursors.WaitCursor
        Try
            Dim answer As Byte
            Dim SaveDlg As New SaveFileDialog With
            {
                .DefaultExt = "xlsx",
                .Filter = "Excel File (*.xlsx)|*.xlsx",
                .FilterIndex = 2,
                .Title = "Save Analysis Results As ...",
                .RestoreDirectory = True,
                .FileName = "Analysis Results"
            }
            ' And does not short-circuit, so ShowDialog runs whatever CheckFileExists holds; only
            ' OK leads to writing, and Cancel falls through to restoring the cursor.
            If Not SaveDlg.CheckFileExists And SaveDlg.ShowDialog() = DialogResult.OK Then
                Using wb As New XLWorkbook()
                Dim i As Integer
                Dim k As Integer = 0
                Dim j As Integer = 0
                Dim ws As IXLWorksheet = wb.Worksheets.Add("Results")
                ' Header pass: grid column i goes to sheet column k + 1, so three grid columns
                ' give orange headers in sheet columns 1, 2 and 3 of row 1.
                For i = 0 To frmMain.dgvResults.ColumnCount - 1
                    ws.Cell(1, k + 1).Style.Fill.BackgroundColor = XLColor.Orange
                    ws.Cell(1, k + 1).Value = frmMain.dgvResults.Columns(i).HeaderText
                    ws.Cell(1, k + 1).Style.Border.OutsideBorder = XLBorderStyleValues.Medium
                    ws.Cell(1, k + 1).Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    ws.Cell(1, k + 1).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                    k += 1
                Next
                For j = 0 To frmMain.dgvResults.RowCount - 1
                    ' Row 1 holds headers, so grid row j goes to sheet row j + 2, and k restarts
                    ' at 1 for each row; grid cell (0, 0) becomes sheet cell (2, 1).
                    Dim l As Integer = j + 2
                    k = 1
                    For i = 0 To frmMain.dgvResults.ColumnCount - 1
                        ws.Cell(l, k).Value = frmMain.dgvResults.Rows(j).Cells(i).Value
                        ws.Cell(l, k).Style.Border.OutsideBorder = XLBorderStyleValues.Medium
                        ws.Cell(l, k).Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                        ws.Cell(l, k).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                        k += 1
                    Next
                Next
                ' SaveAs runs inside the Using block so the workbook is written before it is
                ' disposed; a failure here, such as the file being open elsewhere, goes to the
                ' Catch.
                wb.SaveAs(SaveDlg.FileName)
                End Using
                ' The offer appears only after a successful save; on OK the saved path goes to
                ' Process.Start so the system opens it.
                answer = MsgBox("Report has been written successfully. Do you want to open it?", vbInformation + vbOKCancel, "NonPAS")
                If answer = vbOK Then
                    Process.Start(SaveDlg.FileName)
                End If
            End If
            frmMain.Cursor = Cursors.Default
        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "NonPAS", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading)
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as ExportDGW, reading dgvDesignResults and suggesting "Design Results" as the
    ''' file name.
    ''' </summary>
    Public Sub ExportMEDesign()
        frmMain.Cursor = Cursors.WaitCursor
        Try
            Dim answer As Byte
            Dim SaveDlg As New SaveFileDialog With
            {
                .DefaultExt = "xlsx",
                .Filter = "Excel File (*.xlsx)|*.xlsx",
                .FilterIndex = 2,
                .Title = "Save Design Results As ...",
                .RestoreDirectory = True,
                .FileName = "Design Results"
            }
            If Not SaveDlg.CheckFileExists And SaveDlg.ShowDialog() = DialogResult.OK Then
                Using wb As New XLWorkbook()
                Dim i As Integer
                Dim k As Integer = 0
                Dim j As Integer = 0
                Dim ws As IXLWorksheet = wb.Worksheets.Add("Results")
                For i = 0 To frmMain.dgvDesignResults.ColumnCount - 1
                    ws.Cell(1, k + 1).Style.Fill.BackgroundColor = XLColor.Orange
                    ws.Cell(1, k + 1).Value = frmMain.dgvDesignResults.Columns(i).HeaderText
                    ws.Cell(1, k + 1).Style.Border.OutsideBorder = XLBorderStyleValues.Medium
                    ws.Cell(1, k + 1).Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                    ws.Cell(1, k + 1).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                    k += 1
                Next
                For j = 0 To frmMain.dgvDesignResults.RowCount - 1
                    Dim l As Integer = j + 2
                    k = 1
                    For i = 0 To frmMain.dgvDesignResults.ColumnCount - 1
                        ws.Cell(l, k).Value = frmMain.dgvDesignResults.Rows(j).Cells(i).Value
                        ws.Cell(l, k).Style.Border.OutsideBorder = XLBorderStyleValues.Medium
                        ws.Cell(l, k).Style.Alignment.Vertical = XLAlignmentVerticalValues.Center
                        ws.Cell(l, k).Style.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                        k += 1
                    Next
                Next
                wb.SaveAs(SaveDlg.FileName)
                End Using
                answer = MsgBox("Report has been written successfully. Do you want to open it?", vbInformation + vbOKCancel, "NonPAS")
                If answer = vbOK Then
                    Process.Start(SaveDlg.FileName)
                End If
            End If
            frmMain.Cursor = Cursors.Default
        Catch ex As Exception
            frmMain.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "NonPAS", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading)
        End Try
    End Sub
End Module
