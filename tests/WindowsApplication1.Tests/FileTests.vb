Imports ClosedXML.Excel

''' <summary>
''' Save and Open of input files, the text reports, the export to Excel and the Register tab. Files
''' go to a folder of the test's own.
''' </summary>
<Collection("program")>
Public Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' Not ReadOnly: tests that restart the program through AppHost.Start put the new main window
    ''' here, since the earlier instance has closed.
    ''' </summary>
    Private form As frmMain
    ''' <summary>
    ''' One folder per test instance, named by a fresh GUID, so no test reads a file another wrote;
    ''' Dispose removes it with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "files-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
        ' Start replaces Keyfile.dat with its default text and returns only once the main window
        ' has been shown.
        form = AppHost.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program is shut down before the folder is deleted, so nothing the program opened in
        ' the folder is still in use when the delete runs.
        AppHost.Shutdown()
        IO.Directory.Delete(folder, True)
    End Sub

    Private Function PathOf(name As String) As String
        Return IO.Path.Combine(folder, name)
    End Function

    ''' <summary>Clicks a button with the answers its dialogs are to get.</summary>
    Private Sub Click(button As Button, ParamArray answers As Object())
        ' Answers are queued before the click because the dialogs open while the click is still
        ' running; AppHost's timer takes them in order: a DialogResult for a message box, and a
        ' path (or Nothing for Cancel) for a file dialog.
        For Each answer In answers
            AppHost.Answers.Enqueue(answer)
        Next
        ' Invoke returns only after the click handler, and any modal dialog it showed, has
        ' finished, so the caller sees the completed effect.
        OnUI(Sub() button.PerformClick())
    End Sub

    ''' <summary>A case unlike the defaults in every field that Save writes.</summary>
    Private Sub FillCase(imperial As Boolean, damage As Boolean)
        OnUI(Sub()
                 form.txtTitle.Text = "Round trip, case"
                 ' In imperial units, New first resets the layers and loading for those units, so
                 ' the values set below replace imperial defaults.
                 If imperial Then
                     form.rbEMPERICAL.Checked = True
                     form.btnNew.PerformClick()
                 End If
                 form.udMNOI.Value = 50
                 form.udTFNA.Value = 0.005D
                 form.udNonlinearMethod.Value = 3
                 form.chbPriStress.Checked = True
                 form.Tabmain.SelectedIndex = 1
                 ' With the four default layers this Add gives a fifth layer, which the second
                 ' distress model below uses as its layer.
                 form.btnAddLayer.PerformClick()
                 ' Cells of the second and third layer rows and the loading fields are moved away
                 ' from the defaults, so any field that Save or Open drops shows up as a
                 ' difference.
                 form.dgvLayers.Rows(1).Cells(1).Value = 123456
                 form.dgvLayers.Rows(1).Cells(5).Value = "Uzan"
                 form.dgvLayers.Rows(2).Cells(4).Value = False
                 form.txtTP.Text = "650"
                 form.txtRADI.Text = If(imperial, "5.5", "80")
                 form.cmbAxleType.Text = "Tandem"
                 form.cmbTireType.Text = "Dual"
                 form.txtXNonlinear.Text = "10.00"
                 form.txtSlopeNonlinear.Text = "0.25"
                 form.txtLoadR.Text = "250000"
                 form.txtNXY.Value = 2
                 form.dgvXYpoints.Rows(1).Cells(1).Value = 100
                 form.dgvXYpoints.Rows(1).Cells(2).Value = 25
                 ' One step at a time, as the up-down control goes: each step numbers its new row.
                 form.txtNZ.Value = 2
                 form.txtNZ.Value = 3
                 form.dgvZpoints.Rows(1).Cells(1).Value = 50
                 form.dgvZpoints.Rows(2).Cells(1).Value = 250
                 ' Two Adds give a second distress model row, which Save writes as model 2 on
                 ' layer 5.
                 If damage Then
                     form.chbMEDesign.Checked = True
                     form.Tabmain.SelectedIndex = 4
                     form.btnAdd.PerformClick()
                     form.btnAdd.PerformClick()
                     ' The type cell is made current before its value changes, as in
                     ' ChoosingADistressTypeFillsItsCoefficients, where that change refills the
                     ' row's coefficients; Save then writes Rutting's 1.365E-09, 4.477 and 0.
                     form.dgvDModel.CurrentCell = form.dgvDModel.Rows(1).Cells(2)
                     form.dgvDModel.Rows(1).Cells(2).Value = "Rutting"
                     form.dgvDModel.Rows(1).Cells(1).Value = "5"
                 End If
             End Sub)
    End Sub

    ''' <summary>Every input that Save writes, numbers compared by value.</summary>
    Private Function Inputs() As List(Of String)
        ' Runs on the program's thread, because the controls belong to it.
        Return OnUI(Function()
                        Dim all As New List(Of Object) From {
                            form.txtTitle.Text, form.rbSI.Checked, form.rbEMPERICAL.Checked, form.udMNOI.Value, form.udTFNA.Value,
                            form.txtP0.Text, form.udNonlinearMethod.Value, form.chbPriStress.Checked, form.chbMEDesign.Checked,
                            form.txtTP.Text, form.txtRADI.Text, form.txtTW.Text, form.txtLoadR.Text, form.cmbAxleType.Text,
                            form.cmbTireType.Text, form.txtDisAxle.Text, form.txtDisTire.Text, form.txtXNonlinear.Text,
                            form.txtYNonlinear.Text, form.txtSlopeNonlinear.Text, form.txtNXY.Value, form.txtNZ.Value}
                        ' Each grid adds its row count and then every cell, row by row, so a lost
                        ' row or a shifted cell changes the list.
                        For Each grid In {form.dgvLayers, form.dgvXYpoints, form.dgvZpoints, form.dgvDXY, form.dgvDModel}
                            all.Add(grid.RowCount)
                            all.AddRange(grid.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.Value)))
                        Next
                        ' The layer choices of the distress model grid are compared too, because
                        ' they follow the layer count.
                        all.AddRange(CType(form.dgvDModel.Columns(1), DataGridViewComboBoxColumn).Items.Cast(Of Object)())
                        ' Numbers other than Booleans are converted to Double and written with
                        ' G12, so the up-down's 0.005D and a cell's "0.005" text both give "0.005"
                        ' and the comparison does not depend on the value's type; Booleans and
                        ' text go through CStr.
                        Return all.Select(Function(v) If(IsNumeric(v) AndAlso Not TypeOf v Is Boolean, CDbl(v).ToString("G12"), CStr(v))).ToList()
                    End Function)
    End Function

    <Fact>
    Public Sub SaveWritesTheInputsInTheOrderOpenReadsThem()
        ' Imperial with damage, so the file holds imperial defaults and the six tandem dual damage
        ' points.
        FillCase(True, True)
        Click(form.btnSave, PathOf("case.npas"))
        Assert.Empty(TakeMessages())
        Dim lines As String() = IO.File.ReadAllLines(PathOf("case.npas"))
        ' The first nine lines are trimmed before comparing; in imperial units the atmospheric
        ' pressure 14.696 is written, and the ninth line, 5, is the layer count after the one Add.
        Assert.Equal({"Round trip, case", "Imperical", "50", "0.005", "14.696", "3", "True", "True", "5"}, lines.Take(9).Select(Function(l) l.Trim()))
        ' Six of the fourteen lines of the first layer, which keeps the imperial defaults that New
        ' gave it.
        Assert.Equal({"1", "450000", "0.35", "4", "False", "K-Teta"}, lines.Skip(9).Take(6))
        ' The loading line follows the five layers of 14 lines each and holds the tire pressure
        ' and radius, separated by spaces.
        Assert.Equal({"650", "5.5"}, lines(9 + 5 * 14).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Take(2))
        ' These are the lines after the loading lines, trimmed: a count line followed by one line
        ' per row for the 2 XY points and the 3 Z points, then the count 6 of damage points and
        ' their six lines, then the model count 2.
        Dim rest As String() = lines.Skip(9 + 5 * 14 + 3).Select(Function(l) l.Trim()).ToArray()
        Assert.Equal("2", rest(0))
        Assert.Equal("3", rest(3))
        Assert.Equal("6", rest(7))
        Assert.Equal("2", rest(14))
        ' Each model takes six lines, so the second model starts at 15 + 6: number 2, layer 5,
        ' Rutting and its coefficients.
        Assert.Equal({"2", "5", "Rutting", "1.365E-09", "4.477", "0"}, rest.Skip(15 + 6))
    End Sub

    <Theory>
    <InlineData(False, True)>
    <InlineData(True, False)>
    Public Sub OpenGivesBackWhatSaveWrote(imperial As Boolean, damage As Boolean)
        ' Together the two cases cover SI with damage and imperial without.
        FillCase(imperial, damage)
        Dim saved As List(Of String) = Inputs()
        Click(form.btnSave, PathOf("case.npas"))
        ' A fresh start; the NotEqual below shows that its inputs differ, so an equal list after
        ' Open must come from the file.
        form = AppHost.Start()
        Assert.NotEqual(saved, Inputs())
        Click(form.btnOpen, PathOf("case.npas"))
        Assert.Empty(TakeMessages())
        Assert.Equal(saved, Inputs())
    End Sub

    <Theory>
    <InlineData("layer", "Some Data related to Layer Specification are invalid. Enter a valid or zero value and try again.")>
    <InlineData("xy", "Some data related to Points Coordinate in XY direction are invalid. Enter a valid value and try again.")>
    <InlineData("z", "Some data related to Points Coordinate in Z direction are invalid. Enter a valid value and try again.")>
    Public Sub SaveStopsAtAnEmptyCellAndKeepsTheFileItWouldReplace(grid As String, message As String)
        ' A first, valid save writes the file whose text must survive the failed second save.
        Click(form.btnSave, PathOf("case.npas"))
        Dim saved As String = IO.File.ReadAllText(PathOf("case.npas"))
        OnUI(Sub()
                 ' As a user who answers Yes to replacing the file.
                 form.SFD.OverwritePrompt = False
                 Select Case grid
                     ' Each case empties one cell that the save checks; in the XY case an empty
                     ' string counts as empty too.
                     Case "layer" : form.dgvLayers.Rows(2).Cells(9).Value = Nothing
                     Case "xy" : form.dgvXYpoints.Rows(0).Cells(2).Value = ""
                     Case "z" : form.dgvZpoints.Rows(0).Cells(1).Value = Nothing
                 End Select
             End Sub)
        Click(form.btnSave, PathOf("case.npas"))
        ' Exactly one message, the one for that grid.
        Assert.Equal({message}, TakeMessages())
        Assert.Equal(saved, IO.File.ReadAllText(PathOf("case.npas")))
        ' The folder holds only that file, so the failed save wrote nothing else beside it.
        Assert.Equal({PathOf("case.npas")}, IO.Directory.GetFiles(folder))
    End Sub

    <Fact>
    Public Sub CancelInAFileDialogWritesAndReadsNothing()
        ' An analysis runs first so that Report has results and reaches its file dialog.
        RunBehindTheCheck(False)
        OnUI(Sub() form.txtTitle.Text = "Kept")
        Dim before As String() = IO.Directory.GetFiles(Environment.CurrentDirectory)
        ' No answers are queued, so each file dialog gets Cancel.
        For Each button In {form.btnSave, form.btnReport, form.btnOpen}
            Click(button)
        Next
        Assert.Empty(TakeMessages())
        ' The working directory is compared too, so a file written there under a default name
        ' would not go unnoticed.
        Assert.Equal(before, IO.Directory.GetFiles(Environment.CurrentDirectory))
        Assert.Equal("Kept", OnUI(Function() form.txtTitle.Text))
    End Sub

    <Fact>
    Public Sub OpenOfAFileThatDoesNotFitShowsTheMessageAndKeepsTheFormUsable()
        ' Three lines, the third not a number, so the read fails partway through.
        IO.File.WriteAllText(PathOf("bad.npas"), "Not an input file" & vbCrLf & "SI" & vbCrLf & "many" & vbCrLf)
        Click(form.btnOpen, PathOf("bad.npas"))
        Assert.Single(TakeMessages())
        Assert.False(mdlButton.InputFlag)
        ' File number 1 is free again: a save and an open go through.
        Click(form.btnSave, PathOf("good.npas"))
        Click(form.btnOpen, PathOf("good.npas"))
        Assert.Empty(TakeMessages())
        ' The title read from the bad file stayed in the form, so the save wrote it and the open
        ' read it back.
        Assert.Equal("Not an input file", OnUI(Function() form.txtTitle.Text))
    End Sub

    Private Sub RunBehindTheCheck(design As Boolean)
        ' Replaces the 0.01 that AppHost.Start sets with 3.14159 before running.
        mdlTools.criticalvalue = 3.14159
        OnUI(Sub()
                 form.chbMEDesign.Checked = design
                 form.Tabmain.SelectedIndex = 4
                 ' One distress model row and a second Z point at 120 are added; then Run fills
                 ' the results grid, and with design the design results too.
                 form.btnAdd.PerformClick()
                 form.txtNZ.Value = 2
                 form.dgvZpoints.Rows(1).Cells(1).Value = 120
                 form.btnRUN.PerformClick()
             End Sub)
    End Sub

    <Fact>
    Public Sub ReportAfterAnAnalysisWritesTheInputsAndEveryResultsTable()
        RunBehindTheCheck(False)
        Click(form.btnReport, PathOf("report.txt"))
        Assert.Empty(TakeMessages())
        Dim lines As String() = IO.File.ReadAllLines(PathOf("report.txt"))
        ' SI defaults: contact pressure 750 and a first layer of 3100000, 0.35 and 100.
        Assert.Contains("System of units: SI", lines)
        Assert.Contains(lines, Function(l) l.StartsWith("Contact pressure:") AndAlso l.EndsWith("750"))
        Assert.Contains(lines, Function(l) l.StartsWith("1         3100000         0.35         100"))
        ' Each results table lists both rows, starting with the first value of its own columns.
        Dim tables As New Dictionary(Of String, Integer) From {{"X Stress", 4}, {"XY Shear SS", 10}, {"X Deflection", 16}, {"1st P SS", 19}, {"1st Shear ss", 25}, {"Max Shear ss", 31}}
        For Each table In tables
            ' The header is a line starting with "Point No.  X" that names the table; its data
            ' rows start two lines below it.
            Dim header As Integer = Array.FindIndex(lines, Function(l) l.StartsWith("Point No.  X") AndAlso l.Contains(table.Key))
            For r = 0 To 1
                Dim values As String() = lines(header + 2 + r).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim cells = OnUI(Function() form.dgvResults.Rows(r).Cells)
                ' Checks each row's number, its fourth field against grid column 3, and its fifth
                ' field against the table's own column.
                Assert.Equal({CStr(r + 1), CStr(cells(3).Value), CStr(cells(table.Value).Value)}, {values(0), values(3), values(4)})
            Next
        Next
    End Sub

    <Fact>
    Public Sub ReportAfterADesignWritesTheDamageModelsAndDesignResults()
        RunBehindTheCheck(True)
        Click(form.btnReport, PathOf("design.txt"))
        Assert.Empty(TakeMessages())
        Dim text As String = IO.File.ReadAllText(PathOf("design.txt"))
        Assert.Contains("Number of load repitations:", text)
        Dim lines As String() = IO.File.ReadAllLines(PathOf("design.txt"))
        Dim results = OnUI(Function() form.dgvDesignResults.Rows(0).Cells)
        ' The model line sits two lines below its "Model#" header and carries the default row:
        ' model 1, layer 1, HMA Fatigue and its coefficients.
        Dim model As String = lines(Array.FindIndex(lines, Function(l) l.StartsWith("Model#")) + 2)
        Assert.Equal({"1", "1", "HMA", "Fatigue", "0.414", "3.291", "0.854"}, model.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
        Dim result As String = lines(Array.FindIndex(lines, Function(l) l.StartsWith("Damage Model           Layer")) + 2)
        Assert.StartsWith("HMA Fatigue", result)
        Dim values As String() = result.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' The last two fields are the allowable repetitions from column 7, formatted with "0", and
        ' column 8 as the grid shows it.
        Assert.Equal({Format(CDbl(results(7).Value), "0"), CStr(results(8).Value)}, values.Skip(values.Length - 2))
    End Sub

    <Fact>
    Public Sub DesignReportWritesAllowableRepetitionsBeyondTheIntegerRange()
        mdlTools.criticalvalue = 3.14159
        OnUI(Sub()
                 form.chbMEDesign.Checked = True
                 form.Tabmain.SelectedIndex = 4
                 form.btnAdd.PerformClick()
                 ' A first coefficient of 1E12 drives the allowable repetitions past
                 ' Integer.MaxValue, yet the report must still write the number whole.
                 form.dgvDModel.Rows(0).Cells(3).Value = 1000000000000.0
                 form.btnRUN.PerformClick()
             End Sub)
        Click(form.btnReport, PathOf("design.txt"))
        Assert.Empty(TakeMessages())
        Dim allowable As Double = CDbl(OnUI(Function() form.dgvDesignResults.Rows(0).Cells(7).Value))
        Assert.True(allowable > Integer.MaxValue)
        Dim lines As String() = IO.File.ReadAllLines(PathOf("design.txt"))
        Dim values As String() = lines(Array.FindIndex(lines, Function(l) l.StartsWith("Damage Model           Layer")) + 2).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(Format(allowable, "0"), values(values.Length - 2))
        ' The report ends in an empty line, which shows it was written to the end.
        Assert.Equal("", lines.Last())
    End Sub

    <Fact>
    Public Sub ReportBeforeAnyRunDoesNothing()
        Click(form.btnReport, PathOf("none.txt"))
        ' The queued path is still there, so no file dialog opened before any run.
        Assert.Equal(1, AppHost.Answers.Count)
        Assert.Empty(TakeMessages())
        Assert.False(IO.File.Exists(PathOf("none.txt")))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ExportWritesTheShownResultsGridToAWorkbook(design As Boolean)
        RunBehindTheCheck(design)
        ' The path answers the save dialog, and Cancel answers the question that follows.
        Click(form.btnExport, PathOf("results.xlsx"), DialogResult.Cancel)
        Assert.Equal({"Report has been written successfully. Do you want to open it?"}, TakeMessages())
        ' The grid on show: design results after a design, results otherwise.
        Dim grid As DataGridView = If(design, form.dgvDesignResults, form.dgvResults)
        Using book As New XLWorkbook(PathOf("results.xlsx"))
            Dim sheet As IXLWorksheet = book.Worksheet("Results")
            OnUI(Sub()
                     ' One header row sits above the grid's rows.
                     Assert.Equal(grid.RowCount + 1, sheet.LastRowUsed().RowNumber())
                     For c = 0 To grid.ColumnCount - 1
                         Assert.Equal(grid.Columns(c).HeaderText, sheet.Cell(1, c + 1).GetString())
                         For r = 0 To grid.RowCount - 1
                             Dim shown As String = CStr(grid.Rows(r).Cells(c).Value)
                             Dim written As String = sheet.Cell(r + 2, c + 1).GetString()
                             ' Numbers are compared to six decimal places; other text is compared
                             ' exactly.
                             If IsNumeric(shown) Then Assert.Equal(CDbl(shown), CDbl(written), 6) Else Assert.Equal(shown, written)
                         Next
                     Next
                 End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub RegisterWritesTheKeyThatTheNextStartReadsBack()
        ' Builds the key the program shows: the last ten characters of the processor id joined to
        ' the last ten of the board id.
        Dim machine As String = Strings.Right(clsComputerInfo.GetProcessorId(), 10) & Strings.Right(clsComputerInfo.GetMotherBoardID(), 10)
        ' Holds only if at least one of the two ids could be read on this machine.
        Assert.NotEqual("", machine)
        Assert.Equal(machine, OnUI(Function() form.txtCPUid.Text))
        OnUI(Sub()
                 form.Tabmain.SelectedIndex = 7
                 form.txtPassword.Text = "QUJDREVGR0g="
             End Sub)
        Click(form.btnRegister)
        Assert.Equal({"Registry information were written successfuly"}, TakeMessages())
        ' The password becomes the first line of Keyfile.dat in the program's folder.
        Assert.Equal("QUJDREVGR0g=", IO.File.ReadAllLines(IO.Path.Combine(AppHost.Folder, "Keyfile.dat"))(0))
        ' keepKeyFile leaves the file the program wrote in place, so the next start reads that
        ' key.
        form = AppHost.Start(keepKeyFile:=True)
        Assert.Empty(TakeMessages())
        Assert.Equal("QUJDREVGR0g=", OnUI(Function() form.txtPassword.Text))
    End Sub
End Class
