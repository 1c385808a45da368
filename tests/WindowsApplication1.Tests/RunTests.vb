''' <summary>
''' The Run button: linear and nonlinear analysis, ME design, the licence check in front of them,
''' and the rules of ClassLESA and of the modulus iteration that they rest on.
''' </summary>
<Collection("program")>
Public Class RunTests
    Implements IDisposable

    ''' <summary>
    ''' The main window the tests drive, set once per test instance by the constructor and shared by
    ''' every helper and test method below.
    ''' </summary>
    Private ReadOnly form As frmMain

    Public Sub New()
        ' xUnit builds a new instance for each test, so this start runs before every test.
        ' Resetting criticalvalue here also undoes the 0.01 that the licence tests store in it.
        form = AppHost.Start()
        ' Tests begin behind the licence check.
        mdlTools.criticalvalue = 3.14159
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test, so every AppHost.Start in the constructor is paired
        ' with one shutdown.
        AppHost.Shutdown()
    End Sub

    Private Shared Function Num(value As Object) As Double
        ' Going through CStr lets a cell hold either a number or formatted text. CDbl then parses
        ' that text in the current culture. An empty cell gives an empty string, which CDbl
        ' refuses with an exception rather than reading it as zero.
        Return CDbl(CStr(value))
    End Function

    ''' <summary>Leaves only the given layers (1-based) ticked Nonlinear.</summary>
    Private Sub NonlinearLayers(ParamArray layers As Integer())
        ' Column 4 is the Nonlinear tick box. With no arguments every row is cleared, which makes
        ' the run linear. For example, NonlinearLayers(3, 4) ticks rows 2 and 3 and clears every
        ' other row.
        For i = 0 To form.dgvLayers.RowCount - 1
            form.dgvLayers.Rows(i).Cells(4).Value = layers.Contains(i + 1)
        Next
    End Sub

    Private Sub Run()
        ' PerformClick raises the button's Click handler synchronously, so the results grids and
        ' the log are written by the time Run returns.
        form.btnRUN.PerformClick()
    End Sub

    <Fact>
    Public Sub LinearRunOfEqualLayersGivesBoussinesqUnderTheCentre()
        ' Four layers with one modulus and one Poisson ratio form a single half-space, so the
        ' closed-form Boussinesq results for a uniform circular load apply. Z row 0 keeps its
        ' default depth, which the next test shows as 0.
        OnUI(Sub()
                 NonlinearLayers()
                 For i = 0 To 3
                     form.dgvLayers.Rows(i).Cells(1).Value = 100000
                     form.dgvLayers.Rows(i).Cells(2).Value = 0.5
                 Next
                 form.txtRADI.Text = "150"
                 form.txtTP.Text = "700"
                 form.txtNZ.Value = 2
                 ' A depth equal to the radius gives a vertical stress of 700 × (1 − 150³/(150² +
                 ' 150²)^1.5) = 700 × (1 − 0.35355) ≈ 452.5.
                 form.dgvZpoints.Rows(1).Cells(1).Value = 150
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        OnUI(Sub()
                 Assert.Equal(2, form.dgvResults.RowCount)
                 Assert.Equal(700, Num(form.dgvResults.Rows(0).Cells(6).Value), 0.5)
                 ' Column 18 is surface deflection: 2pa(1 − ν²)/E = 2 × 700 × 150 × 0.75 / 100000
                 ' = 1.575. Column 6 is vertical stress, which equals the tire pressure at the
                 ' surface.
                 Assert.Equal(1.575, Num(form.dgvResults.Rows(0).Cells(18).Value), 0.005)
                 Assert.Equal(452.5, Num(form.dgvResults.Rows(1).Cells(6).Value), 0.5)
             End Sub)
    End Sub

    <Fact>
    Public Sub LinearRunFillsARowForEveryPointPairAndShowsTheResults()
        OnUI(Sub()
                 NonlinearLayers()
                 ' Two XY points and three depths give 2 × 3 = 6 result rows. Rows are numbered
                 ' with XY as the outer loop and Z as the inner loop, as the expected strings
                 ' show.
                 form.txtNXY.Value = 2
                 form.dgvXYpoints.Rows(1).Cells(1).Value = 100
                 form.dgvXYpoints.Rows(1).Cells(2).Value = 50
                 form.txtNZ.Value = 3
                 form.dgvZpoints.Rows(1).Cells(1).Value = 50
                 form.dgvZpoints.Rows(2).Cells(1).Value = 300
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        OnUI(Sub()
                 Assert.Equal("Analysis", form.AppMode)
                 Assert.Equal(5, form.Tabmain.SelectedIndex)
                 Assert.True(form.dgvResults.Visible)
                 Assert.Equal("Design is Complete...", form.TSSLabel.Text)
                 Assert.Equal(6, form.dgvResults.RowCount)
                 Dim expected As String() = {"1 0.00 0.00 0.00", "2 0.00 0.00 50.00", "3 0.00 0.00 300.00",
                                             "4 100.00 50.00 0.00", "5 100.00 50.00 50.00", "6 100.00 50.00 300.00"}
                 For r = 0 To 5
                     Dim cells = form.dgvResults.Rows(r).Cells
                     ' The first four columns are the row number followed by X, Y and Z, each
                     ' written with two decimals.
                     Assert.Equal(expected(r), String.Join(" ", cells(0).Value, cells(1).Value, cells(2).Value, cells(3).Value))
                     ' Every column from 4 to 34 must hold a number, so any result left blank at
                     ' any point fails here.
                     For c = 4 To 34
                         Assert.True(IsNumeric(cells(c).Value), $"row {r} column {c}")
                     Next
                 Next
                 ' Deflection falls off away from the load, and the surface under it is compressed.
                 Assert.True(Num(form.dgvResults.Rows(0).Cells(18).Value) > Num(form.dgvResults.Rows(3).Cells(18).Value))
                 Assert.Equal(750, Num(form.dgvResults.Rows(0).Cells(6).Value), 0.5)
                 ' The horizontal principal strain takes half of the engineering shear strain.
                 Dim off = form.dgvResults.Rows(4).Cells
                 Dim ex As Double = Num(off(7).Value), ey As Double = Num(off(8).Value), gxy As Double = Num(off(13).Value)
                 ' Requiring a shear strain above 1 makes the half-shear term count. For example,
                 ' with ex = 10, ey = −10 and gxy = 40, the formula gives −√(100 + 400) ≈ −22.36,
                 ' whereas the full gxy would give about −41.2.
                 Assert.True(Math.Abs(gxy) > 1)
                 Assert.Equal((ex + ey) / 2 - Math.Sqrt(((ex - ey) / 2) ^ 2 + (gxy / 2) ^ 2), Num(off(34).Value), 0.01)
             End Sub)
    End Sub

    ''' <summary>Per iteration of a layer in NonlinearModulus.txt: the modulus used, then its three stresses.</summary>
    Private Shared Function Iterations(log As String, layer As Integer) As List(Of Double())
        ' Each entry is {modulus, stress 1, stress 2, stress 3}. Parsing starts on the line after
        ' the exact text "Layer No.:n" and stops at the first line beginning "Final Modulus". A
        ' log without that closing line runs past the array's end.
        Dim found As New List(Of Double())
        Dim lines As String() = log.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        ' IndexOf returns −1 when the header is missing, so i becomes 0 and the assertion below
        ' fails. The header must match the whole line, with no extra spaces.
        Dim i As Integer = Array.IndexOf(lines, "Layer No.:" & layer) + 1
        Assert.True(i > 0, "no layer " & layer & " in the log")
        Dim current As List(Of Double) = Nothing
        While Not lines(i).StartsWith("Final Modulus")
            ' The number is whatever follows the last colon, so a label that itself contains
            ' colons still parses.
            Dim value As String = lines(i).Substring(lines(i).LastIndexOf(":") + 1)
            If lines(i).StartsWith("Modulus For interation") Then
                ' Each modulus line starts a new entry. A "Modified" line that appears before any
                ' modulus line would meet a Nothing list and throw.
                current = New List(Of Double) From {CDbl(value)}
            ElseIf lines(i).StartsWith("Modified") Then
                current.Add(CDbl(value))
                ' An entry is kept only once it has its modulus and three stresses. ToArray takes
                ' a snapshot, so a fifth "Modified" line cannot change an entry already stored.
                If current.Count = 4 Then found.Add(current.ToArray())
            End If
            i += 1
        End While
        Return found
    End Function

    Private Shared Function FinalModulus(log As String, layer As Integer) As Double
        ' The colon in the prefix keeps layer 1 from matching the lines of layers 10 to 12. First
        ' throws if the layer never converged into the log.
        Dim line As String = log.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("Convergenced Modulus For layer " & layer & ":"))
        Return CDbl(line.Substring(line.LastIndexOf(":") + 1))
    End Function

    <Fact>
    Public Sub NonlinearRunConvergesAndShowsTheModuliAndIterations()
        Dim logFile As String = IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt")
        ' File.Delete does nothing when the file is absent. Deleting first ensures that the log
        ' read below was written by this run.
        IO.File.Delete(logFile)
        OnUI(Sub()
                 NonlinearLayers(3, 4)
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        Dim log As String = IO.File.ReadAllText(logFile)
        OnUI(Sub()
                 ' The rich text box must show the log's full text. Line endings are made the same
                 ' on both sides before comparing.
                 Assert.Equal(log.Replace(vbCrLf, vbLf).Trim(), form.RTB.Text.Replace(vbCrLf, vbLf).Trim())
                 ' The two linear layers keep their moduli. Only the ticked layers 3 and 4 get a
                 ' modulus written back by the iteration.
                 Assert.Equal("3100000", CStr(form.dgvLayers.Rows(0).Cells(1).Value))
                 Assert.Equal("200000", CStr(form.dgvLayers.Rows(1).Cells(1).Value))
                 For layer = 3 To 4
                     Dim passes = Iterations(log, layer)
                     Dim final As Double = FinalModulus(log, layer)
                     Assert.Equal(final, Num(form.dgvLayers.Rows(layer - 1).Cells(1).Value), 0.05)
                     Assert.InRange(passes.Count, 2, 80)
                     ' The last logged modulus must be within 0.1% plus 0.1 of the converged
                     ' value. For example, a final modulus of 50000 allows a gap of 50.1.
                     Assert.True(Math.Abs(final - passes.Last()(0)) <= 0.001 * final + 0.1, "layer " & layer & " has not converged")
                 Next
                 Assert.StartsWith("Nonlinear iteration:", form.TSSLabel.Text)
                 Assert.Equal(1, form.dgvResults.RowCount)
                 Assert.True(IsNumeric(form.dgvResults.Rows(0).Cells(6).Value))
             End Sub)
    End Sub

    <Fact>
    Public Sub FirstLayerAloneNonlinearRunsTheNonlinearAnalysis()
        Dim logFile As String = IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt")
        IO.File.Delete(logFile)
        OnUI(Sub()
                 NonlinearLayers(1)
                 ' Columns 8 and 9 are the same columns that the model test fills with k1 and k2.
                 form.dgvLayers.Rows(0).Cells(8).Value = 120000
                 form.dgvLayers.Rows(0).Cells(9).Value = 0.53
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        Dim log As String = IO.File.ReadAllText(logFile)
        Assert.NotEmpty(Iterations(log, 1))
        ' OnUI used as a Function returns the cell value, which is then read outside the lambda.
        Assert.Equal(FinalModulus(log, 1), Num(OnUI(Function() form.dgvLayers.Rows(0).Cells(1).Value)), 0.05)
    End Sub

    ''' <summary>
    ''' A pass's X and Y stresses in the log are those of a linear run at the same point with the
    ''' same moduli: the geostatic part, the same for both, drops out of their difference.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub NonlinearLogGivesEachHorizontalStressUnderItsOwnAxis(design As Boolean)
        OnUI(Sub()
                 ' Method 2 keeps the stresses as computed, and slope 0.50 moves the point off the
                 ' load's axis, so X and Y stresses differ. In the True case, btnAdd on tab 4 adds
                 ' a distress row, so the same check also runs through the ME design path.
                 NonlinearLayers(3)
                 form.udNonlinearMethod.Value = 2
                 form.txtSlopeNonlinear.Text = "0.50"
                 form.chbMEDesign.Checked = design
                 form.Tabmain.SelectedIndex = 4
                 If design Then form.btnAdd.PerformClick()
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        ' Entry 0 is the first pass: its modulus, then its three stresses. Stresses 2 and 3 are
        ' compared below with the X and Y columns.
        Dim first As Double() = Iterations(IO.File.ReadAllText(IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt")), 3)(0)
        OnUI(Sub()
                 ' Single axle and tire: the point is at X, and at Y moved by the slope times its depth.
                 Dim depth As Double = Num(form.dgvLayers.Rows(2).Cells(12).Value)
                 ' The second run is linear. Layer 3 is given the modulus that the first pass
                 ' used, so the layer moduli match those of that pass.
                 NonlinearLayers()
                 form.chbMEDesign.Checked = False
                 form.dgvLayers.Rows(2).Cells(1).Value = first(0)
                 form.dgvXYpoints.Rows(0).Cells(1).Value = Num(form.txtXNonlinear.Text)
                 form.dgvXYpoints.Rows(0).Cells(2).Value = Num(form.txtYNonlinear.Text) + Num(form.txtSlopeNonlinear.Text) * depth
                 form.dgvZpoints.Rows(0).Cells(1).Value = depth
                 Run()
             End Sub)
        ' The row's cells are fetched through OnUI, and their values are then read from this
        ' thread.
        Dim cells = OnUI(Function() form.dgvResults.Rows(0).Cells)
        ' A difference above 1 ensures that swapping X and Y would flip the sign and fail the next
        ' check.
        Assert.True(Math.Abs(first(2) - first(3)) > 1)
        Assert.Equal(Num(cells(4).Value) - Num(cells(5).Value), first(2) - first(3), 0.01)
    End Sub

    ''' <summary>The modulus each model gives for three stresses, as the model's equation states it.</summary>
    Private Shared Function ModelModulus(model As String, s As Double(), k As Double(), p0 As Double) As Double
        Dim theta As Double = s.Sum()
        Dim byMagnitude As Double() = s.OrderBy(Function(x) Math.Abs(x)).ToArray()
        Dim confining As Double = 0.5 * (byMagnitude(0) + byMagnitude(1))
        Dim deviator As Double = Math.Abs(byMagnitude(2) - confining)
        ' This is the octahedral shear stress, one third of the root of the summed squared
        ' differences between the stresses.
        Dim octahedral As Double = Math.Sqrt((s(0) - s(1)) ^ 2 + (s(0) - s(2)) ^ 2 + (s(1) - s(2)) ^ 2) / 3
        Select Case model
            Case "K-Teta" : Return k(1) * (theta / p0) ^ k(2)
            Case "Uzan" : Return k(1) * p0 * (theta / p0) ^ k(2) * (deviator / p0) ^ k(3)
            Case "Universal" : Return k(1) * p0 * (theta / p0) ^ k(2) * (octahedral / p0) ^ k(3)
            Case "MEPDG" : Return k(1) * p0 * (theta / p0) ^ k(2) * (octahedral / p0 + 1) ^ k(3)
            Case "Bilinear" : Return If(deviator <= k(2), k(1) + k(3) * (k(2) - deviator), k(1) - k(4) * (deviator - k(2)))
            Case "NCHRP 1-28" : Return k(1) * p0 * (confining / p0) ^ k(2) * (deviator / p0) ^ k(3)
            ' The Semi-log row reaches this branch, as does any other name not matched above.
            Case Else : Return k(1) * p0 * k(2) ^ (confining / p0) * k(3) ^ (deviator / p0)
        End Select
    End Function

    <Theory>
    <InlineData("K-Teta", 120000, 0.53, 0, 0)>
    <InlineData("Uzan", 1000, 0.5, -0.1, 0)>
    <InlineData("Universal", 1000, 0.5, -0.1, 0)>
    <InlineData("MEPDG", 1000, 0.5, -0.1, 0)>
    <InlineData("Bilinear", 100000, 50, 1000, 200)>
    <InlineData("NCHRP 1-28", 1000, 0.5, -0.1, 0)>
    <InlineData("Semi-log", 1000, 1.5, 0.9, 0)>
    Public Sub EachModelMovesTheModulusTowardsItsEquation(model As String, k1 As Double, k2 As Double, k3 As Double, k4 As Double)
        OnUI(Sub()
                 NonlinearLayers(3)
                 ' The coefficients in columns 8 to 11 and the model name in column 5 are read
                 ' under stress modification method 3.
                 form.udNonlinearMethod.Value = 3
                 Dim cells = form.dgvLayers.Rows(2).Cells
                 cells(5).Value = model
                 cells(8).Value = k1 : cells(9).Value = k2 : cells(10).Value = k3 : cells(11).Value = k4
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        Dim log As String = IO.File.ReadAllText(IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt"))
        Dim last As Double() = Iterations(log, 3).Last()
        ' The last pass took the modulus used (last(0)) half way (relaxation 0.5) to the model's value.
        Dim fromModel As Double = last(0) + (FinalModulus(log, 3) - last(0)) / 0.5
        ' The zero placeholder makes k(1) equal k1. The value 101.325 is atmospheric pressure in
        ' kPa, used as the models' reference pressure.
        Dim expected As Double = ModelModulus(model, last.Skip(1).ToArray(), {0, k1, k2, k3, k4}, 101.325)
        ' The tolerance is 0.01% of the expected value plus 0.5 either way, to allow for rounding
        ' in the log's printed numbers.
        Assert.InRange(fromModel, expected * 0.9999 - 0.5, expected * 1.0001 + 0.5)
    End Sub

    <Theory>
    <InlineData("NCHRP 1-28")>
    <InlineData("Semi-log")>
    Public Sub NchrpAndSemiLogAskForTheThirdStressModification(model As String)
        OnUI(Sub()
                 NonlinearLayers(3)
                 form.dgvLayers.Rows(2).Cells(5).Value = model
                 ' The stress modification method is left as the form holds it. The run must
                 ' refuse with one message and write no result rows.
                 Run()
             End Sub)
        Dim said As List(Of String) = TakeMessages()
        Assert.Single(said)
        Assert.Equal(model & " nonlinear model must be implemented using 3rd method of stress modification. Change stress modification to 3 for this nonlinear method.", said(0))
        Assert.Equal(0, OnUI(Function() form.dgvResults.RowCount))
    End Sub

    <Fact>
    Public Sub MethodTwoFloorsTheModulus()
        OnUI(Sub()
                 NonlinearLayers(3)
                 form.udNonlinearMethod.Value = 2
                 ' Column 13 is the value that the final modulus of layer 3 must land just below,
                 ' within 1000, under method 2.
                 form.dgvLayers.Rows(2).Cells(13).Value = 500000
                 Run()
             End Sub)
        Dim log As String = IO.File.ReadAllText(IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt"))
        Assert.InRange(FinalModulus(log, 3), 499000, 500000)
    End Sub

    <Fact>
    Public Sub IterationStopsAtTheLimit()
        OnUI(Sub()
                 NonlinearLayers(3)
                 ' With a limit of 1, the log holds two passes for layer 3, and the status label
                 ' reads iteration 3.
                 form.udMNOI.Value = 1
                 Run()
             End Sub)
        Dim log As String = IO.File.ReadAllText(IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt"))
        Assert.Equal(2, Iterations(log, 3).Count)
        Assert.Equal("Nonlinear iteration:3", OnUI(Function() form.TSSLabel.Text))
    End Sub

    <Fact>
    Public Sub PrincipalStressModeTakesThePrincipalStresses()
        ' Each call resets layer 3 to 100000, so both runs start from the same modulus and differ
        ' only in the principal-stress tick box. The log's principal-stress label must appear
        ' exactly when that mode is on.
        Dim firstPass = Function(principalMode As Boolean) As Double()
                            OnUI(Sub()
                                     form.dgvLayers.Rows(2).Cells(1).Value = 100000
                                     form.chbPriStress.Checked = principalMode
                                     Run()
                                 End Sub)
                            Dim log As String = IO.File.ReadAllText(IO.Path.Combine(AppHost.Folder, "NonlinearModulus.txt"))
                            Assert.Equal(principalMode, log.Contains("Modified 1st Principal stress including geostatic stress"))
                            Return Iterations(log, 3)(0).Skip(1).ToArray()
                        End Function
        ' Off the load's axis (slope 0.5), where the shear stresses are not zero; method 2 keeps
        ' the stresses as they are.
        OnUI(Sub()
                 NonlinearLayers(3)
                 form.udNonlinearMethod.Value = 2
                 form.txtSlopeNonlinear.Text = "0.50"
             End Sub)
        Dim normal As Double() = firstPass(False)
        Dim principal As Double() = firstPass(True)
        ' The sum of the normal stresses is invariant under rotation, so it must equal the sum of
        ' the principal stresses. The principal stresses are logged largest first and smallest
        ' last.
        Assert.Equal(normal.Sum(), principal.Sum(), 0.01)
        Assert.Equal(principal.Max(), principal(0))
        Assert.Equal(principal.Min(), principal(2))
        ' With non-zero shear, the major principal stress lies strictly above every normal stress
        ' and the minor one strictly below every normal stress.
        Assert.True(principal.Max() > normal.Max() + 0.01, "the major principal stress exceeds every normal stress")
        Assert.True(principal.Min() < normal.Min() - 0.01, "the minor principal stress is below every normal stress")
    End Sub

    ''' <summary>
    ''' Runs ClassLESA on a valid two-layer SI case with one input changed, and returns what it said.
    ''' </summary>
    <Theory>
    <InlineData("critical", 0.01, "SI", "Registry Key is not valid")>
    <InlineData("regcode", 0, "SI", "Registry Key is not valid")>
    <InlineData("NEL", 0, "SI", "Number of Elastic layers must be between 1-12.")>
    <InlineData("NEL", 13, "SI", "Number of Elastic layers must be between 1-12.")>
    <InlineData("NLD", 0, "SI", "Number of contact area must be between 1-6.")>
    <InlineData("NLD", 11, "SI", "Number of contact area must be between 1-6.")>
    <InlineData("E", 5, "SI", "Elastic Modulus of layers must be a positive value between 100-10000000000 Mpa.")>
    <InlineData("V", 0.6, "SI", "Poisson's ratio of layers must be between a positive value than 0.1-0.5.")>
    <InlineData("TH", 0.05, "SI", "Thickness of layers must be a positive value between 0.1-100000 mm.")>
    <InlineData("PRES", 0, "SI", "Tire pressure must be a positive value.")>
    <InlineData("RADIUS", 0.5, "SI", "Radius of contact areas must be a positive value between 1-10000 mm.")>
    <InlineData("E", 5, "Imperical", "Elastic Modulus of layers must be a positive value between 10-1000000000 psi.")>
    <InlineData("TH", 0.01, "Imperical", "Thickness of layers must be a positive value between 0.03-3900 inch.")>
    <InlineData("RADIUS", 500, "Imperical", "Radius of contact areas must be a positive value between 0.03-400 inch.")>
    <InlineData("last TH", -5, "SI", "Thickness of layers must be a positive value between 0.1-100000 mm.")>
    <InlineData("NXY", 21, "SI", "Number of XY and Z points must not exceed 20.")>
    <InlineData("NZ", 21, "SI", "Number of XY and Z points must not exceed 20.")>
    <InlineData("E", 5, "Imperial", "System of units must be SI or Imperical.")>
    Public Sub ClassLESARefusesInvalidInputAndComputesNothing(input As String, value As Double, unit As String, message As String)
        ' The base case is valid: two layers, one load, one point, pressure 100 and radius 6. The
        ' arrays are 1-based, and each data row changes exactly one input. UNIT must be the exact
        ' text "SI" or "Imperical", so "Imperial" is refused.
        Dim lesa As New ClassLESA With {.RegCode = "A123-B345-C567-D789", .UNIT = unit, .NEL = 2, .NLD = 1, .NXY = 1, .NZ = 1, .PRES = 100, .RADIUS = 6}
        lesa.E(1) = 100000 : lesa.E(2) = 50000 : lesa.V(1) = 0.35 : lesa.V(2) = 0.4 : lesa.TH(1) = 10
        Select Case input
            ' 0.01 does not pass the licence check. The constructor of the next test restores the
            ' passing value.
            Case "critical" : mdlTools.criticalvalue = value
            ' Only the last character differs from the accepted key.
            Case "regcode" : lesa.RegCode = "A123-B345-C567-D780"
            Case "NEL" : lesa.NEL = CInt(value)
            Case "NLD" : lesa.NLD = CInt(value)
            Case "E" : lesa.E(1) = value
            Case "V" : lesa.V(1) = value
            Case "TH" : lesa.TH(1) = value
            Case "last TH" : lesa.TH(2) = value
            Case "NXY" : lesa.NXY = CInt(value)
            Case "NZ" : lesa.NZ = CInt(value)
            Case "PRES" : lesa.PRES = value
            Case "RADIUS" : lesa.RADIUS = value
        End Select
        OnUI(Sub() lesa.linearAnalysis(lesa.RegCode, lesa.NEL, lesa.NLD, lesa.NXY, lesa.NZ, lesa.E, lesa.V, lesa.TH, lesa.PRES, lesa.RADIUS, lesa.XL, lesa.YL, lesa.XP, lesa.YP, lesa.Z, lesa.UNIT))
        Dim said As List(Of String) = TakeMessages()
        Assert.Single(said)
        ' In xUnit, the expected prefix comes first, so the message shown may carry more text
        ' after it.
        Assert.StartsWith(message, said(0))
        ' An exception from reading Zstress shows that no result array was ever created.
        Assert.Throws(Of NullReferenceException)(Function() lesa.Zstress(1, 1))
    End Sub

    <Fact>
    Public Sub RunWithoutAValidKeySaysNotActivatedAndComputesNothing()
        ' 0.01 does not pass the licence check. The later assertion shows that Run leaves this
        ' value unchanged.
        mdlTools.criticalvalue = 0.01
        Dim rows As Integer = OnUI(Function()
                                       Try
                                           Run()
                                       Catch ex As NullReferenceException
                                           ' After the refusal the click goes on into the analysis
                                           ' of a new, empty form, which finds no results to read.
                                       End Try
                                       Return form.dgvResults.RowCount
                                   End Function)
        Assert.Equal("This software has not been activated!", TakeMessages().First())
        Assert.Equal(0.01, mdlTools.criticalvalue)
        Assert.Equal(0, rows)
        ' After the refusal the main window is no longer visible.
        Assert.False(form.Visible)
    End Sub

    ''' <summary>
    ''' One distress model on a layer of the default pavement: the design gives the criterion at that
    ''' layer, the allowable repetitions from the model's equation and the damage of 1000000 loads.
    ''' </summary>
    <Theory>
    <InlineData("HMA Fatigue", 1, "Hor. Prin. Tens. Strain")>
    <InlineData("Rutting", 4, "Vertical Strain")>
    <InlineData("CM Fatigue (Austroad)", 2, "Hor. Prin. Tens. Strain")>
    <InlineData("CM Fatigue (SAPEM)", 2, "Hor. Prin. Tens. Strain")>
    <InlineData("Crush Initiation", 2, "Vertical Stress")>
    <InlineData("Advanced Crushing", 3, "Vertical Stress")>
    Public Sub DesignRunGivesAllowableRepetitionsAndDamage(distress As String, layer As Integer, criterion As String)
        OnUI(Sub()
                 ' The design box and btnAdd on tab 4 add one distress row. The row is then given
                 ' the distress type in column 2 and the layer number in column 1.
                 form.chbMEDesign.Checked = True
                 form.Tabmain.SelectedIndex = 4
                 form.btnAdd.PerformClick()
                 form.dgvDModel.CurrentCell = form.dgvDModel.Rows(0).Cells(2)
                 form.dgvDModel.Rows(0).Cells(2).Value = distress
                 form.dgvDModel.Rows(0).Cells(1).Value = CStr(layer)
                 Run()
             End Sub)
        Assert.Empty(TakeMessages())
        OnUI(Sub()
                 Assert.Equal("Design", form.AppMode)
                 Assert.Equal(5, form.Tabmain.SelectedIndex)
                 Assert.Equal("Damage Analysis", form.gbDamageAnalysis.Text)
                 Assert.True(form.dgvDesignResults.Visible)
                 Assert.False(form.dgvResults.Visible)
                 ' A design run still fills one analysis row, but shows the damage grid instead of
                 ' it.
                 Assert.Equal(1, form.dgvResults.RowCount)
                 Assert.Equal(1, form.dgvDesignResults.RowCount)
                 Dim row = form.dgvDesignResults.Rows(0).Cells
                 Assert.Equal({distress, CStr(layer), criterion}, {CStr(row(0).Value), CStr(row(1).Value), CStr(row(2).Value)})
                 Dim value As Double = Num(row(3).Value)
                 ' Row columns hold the criterion value (3), k1 to k3 (4 to 6), allowable
                 ' repetitions (7) and damage (8). Fatigue strains are negative for tension, so
                 ' −value is raised to the power in the HMA case.
                 Dim k1 As Double = Num(row(4).Value), k2 As Double = Num(row(5).Value), k3 As Double = Num(row(6).Value)
                 Dim modulus As Double = Num(form.dgvLayers.Rows(layer - 1).Cells(1).Value)
                 Dim expected As Double
                 Select Case distress
                     Case "HMA Fatigue" : expected = k1 * (-value) ^ (-k2) * modulus ^ (-k3)
                     Case "Rutting" : expected = k1 * value ^ (-k2)
                     Case "CM Fatigue (Austroad)" : expected = (-k1 / value) ^ k2
                     Case "CM Fatigue (SAPEM)" : expected = k1 * 10 ^ (k2 * (1 + 1000000 * value / k3))
                     ' Both crushing models share this form: 10^(k1 × (1 − value / k3 / k2)).
                     Case Else : expected = 10 ^ (k1 * (1 - value / k3 / k2))
                 End Select
                 Dim allowable As Double = Num(row(7).Value)
                 Assert.InRange(allowable, expected * 0.999, expected * 1.001)
                 ' Damage is 1000000 loads divided by the allowable repetitions, formatted to two
                 ' decimals. For example, 2000000 allowable repetitions give "0.50".
                 Assert.Equal(Format(1000000 / allowable, "0.00"), CStr(row(8).Value))
             End Sub)
    End Sub
End Class
