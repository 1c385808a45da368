''' <summary>
''' Runs a layered elastic pavement analysis from the inputs on frmMain and writes the results back
''' to its grids. analysis chooses one of two paths. Linearanalysis solves once with ClassLESA using
''' the typed moduli. NonLinearanalysis places one stress point in each layer flagged nonlinear,
''' solves repeatedly, and updates those layers' moduli from a stress-dependent model until they
''' converge or an iteration limit is reached; it then logs the passes to a text file and solves
''' once more at the user's points. Both paths copy 0-based grid rows into 1-based ClassLESA arrays
''' and fill dgvResults with one row per XY point and depth pair.
''' </summary>
Module mdlAnalysis
    ''' <summary>
    ''' Entry point: checks column 4 of every layer row and runs exactly one of the two solution
    ''' paths.
    ''' </summary>
    Public Sub analysis()
        Dim nonlinearcase As Boolean = False
        Dim numberlayers As Integer
        ' Any row, the first one included, can switch the run to the nonlinear path.
        numberlayers = frmMain.dgvLayers.RowCount - 1
        For i = 0 To numberlayers
            If frmMain.dgvLayers.Rows(i).Cells(4).Value = True Then nonlinearcase = True
        Next
        ' With no flagged row, the moduli in the grid are used as typed. Otherwise the nonlinear
        ' path runs, and it ends with its own full solve at the user's points.
        If nonlinearcase = False Then

            Linearanalysis()

        ElseIf nonlinearcase = True Then

            NonLinearanalysis()

        End If

    End Sub

    ''' <summary>
    ''' Fixed-point iteration on the moduli of the flagged layers. It reads the layer, load and
    ''' evaluation-point inputs, then enters a loop. Each pass solves with the current E values,
    ''' turns the solver stresses at each layer's point into compression-positive totals including
    ''' overburden, applies the chosen stress modification and material model, and relaxes E toward
    ''' the model value. The log and the final results grid are written only if the loop finishes,
    ''' not on an early Exit Sub.
    ''' </summary>
    Sub NonLinearanalysis()

        ' xnon holds the surface X and Y of the evaluation points, m is how far they shift per
        ' unit depth, and p0 is the normalizing pressure that every model divides stresses by.
        Dim xnon(2), m, p0 As Double

        ' These arrays are indexed (iteration, layer) and keep each pass's geostatic and modified
        ' stresses for the log. eleModulus below only has rows up to 100, so that bound limits the
        ' iteration count.
        Dim SigmaZg(200, 20), SigmaXg(200, 20), SigmaYg(200, 20), SigmaZ(200, 20), SigmaX(200, 20), SigmaY(200, 20) As Single
        Dim sx, sy, sz, txy, txz, tyz, C1, C2, C3, theta, K1, K2 As Double
        Dim stressX, stressY, stressZ As Double
        Dim phi(20) As Double
        Dim pointLayer(20) As Integer

        Dim iterationNumber As Byte
        Dim modelName As String
        Dim k0Param(20), density(20), stressPointDepth(20) As Double
        Dim k1Param(20), k2Param(20), k3Param(20), k4Param(20) As Double
        Dim isNonlinear(20) As Boolean
        Dim modelType(20) As Byte

        ' eleModulus(pass, layer) records the modulus that was fed into each pass. It is the old
        ' value for relaxation, the convergence test and the log.
        Dim norm1, norm2, norm3, bulkStress, deviatorStress, eleModulus(100, 20) As Double
        Dim octShearStress, confiningStress As Double
        ' ThickNess1(i) is the depth to the bottom of layer i and geoStress(i) is the overburden
        ' at that depth, with index 0 standing for the surface. SigmaZ1 is indexed by evaluation
        ' point, not by layer.
        Dim ThickNess1(20), SigmaZ1(20), geoStress(20) As Double

        ' DoEvents lets the status label repaint before the solver blocks the UI thread.
        frmMain.TSSLabel.Text = "Design Started..."
        Application.DoEvents()

        Dim count As Integer = 0

        SigmaZ1(0) = 0
        ThickNess1(0) = 0
        geoStress(0) = 0

        Dim objLESA As New ClassLESA
        objLESA.RegCode = "A123-B345-C567-D789"

        ' Numbernonlinear selects stress modification method 1, 2 or 3 in the Select Case below.
        ' Models 6 and 7 accept only method 3.
        Dim Numbernonlinear As Byte = frmMain.udNonlinearMethod.Value

        If frmMain.rbSI.Checked = True Then
            objLESA.UNIT = "SI"

        ElseIf frmMain.rbEMPERICAL.Checked = True Then
            objLESA.UNIT = "Imperical"

        End If

        ' There is one layer per grid row, and the last row is treated as the half-space because
        ' its thickness is forced to 0 below.
        objLESA.NEL = frmMain.dgvLayers.RowCount

        ' Load 1 always sits at the origin. Dual tires add a copy offset in Y by txtDisTire, and
        ' extra axles add copies offset in X by multiples of txtDisAxle. Example: tandem dual with
        ' axle spacing 1300 and tire spacing 350 gives (0,0), (0,350), (1300,0) and (1300,350). A
        ' combination matching no branch leaves NLD and the load positions as ClassLESA holds
        ' them.
        If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 1

            objLESA.XL(1) = 0

            objLESA.YL(1) = 0

        ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 2
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = 0
            objLESA.YL(2) = frmMain.txtDisTire.Text

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 2
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 4
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = 0
            objLESA.YL(2) = frmMain.txtDisTire.Text

            objLESA.XL(3) = frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

            objLESA.XL(4) = frmMain.txtDisAxle.Text
            objLESA.YL(4) = frmMain.txtDisTire.Text

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 3
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

            ' VB converts the text to a number for the multiplication, so the third axle lands at
            ' twice the axle spacing.
            objLESA.XL(3) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 6
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

            objLESA.XL(3) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

            objLESA.XL(4) = 0
            objLESA.YL(4) = frmMain.txtDisTire.Text

            objLESA.XL(5) = frmMain.txtDisAxle.Text
            objLESA.YL(5) = frmMain.txtDisTire.Text

            objLESA.XL(6) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(6) = frmMain.txtDisTire.Text

        End If

        objLESA.PRES = frmMain.txtTP.Text

        objLESA.RADIUS = frmMain.txtRADI.Text

        xnon(1) = frmMain.txtXNonlinear.Text

        xnon(2) = frmMain.txtYNonlinear.Text

        m = frmMain.txtSlopeNonlinear.Text

        p0 = frmMain.txtP0.Text

        ' Grid row i fills index i + 1, because the solver arrays are 1-based. Columns 1 to 3
        ' supply E, V and TH.
        For i = 0 To objLESA.NEL - 1
            objLESA.E(i + 1) = frmMain.dgvLayers.Rows(i).Cells(1).Value

            objLESA.V(i + 1) = frmMain.dgvLayers.Rows(i).Cells(2).Value

            objLESA.TH(i + 1) = frmMain.dgvLayers.Rows(i).Cells(3).Value
            If i = objLESA.NEL - 1 Then

                ' Whatever thickness the bottom row shows, it adds nothing to ThickNess1 or
                ' geoStress.
                objLESA.TH(i + 1) = 0

            End If

            ' Column 4 is the nonlinear flag and column 5 the model name.
            isNonlinear(i + 1) = frmMain.dgvLayers.Rows(i).Cells(4).Value
            modelName = frmMain.dgvLayers.Rows(i).Cells(5).Value

            ' A type name that matches none of these leaves modelType at 0. No model then changes
            ' that layer's modulus, so it stays fixed and always passes the convergence test.
            If modelName = "K-Teta" Then

                modelType(i + 1) = 1

            ElseIf modelName = "Uzan" Then

                modelType(i + 1) = 2

            ElseIf modelName = "Universal" Then

                modelType(i + 1) = 3

            ElseIf modelName = "MEPDG" Then

                modelType(i + 1) = 4


            ElseIf modelName = "Bilinear" Then

                modelType(i + 1) = 5


            ElseIf modelName = "NCHRP 1-28" Then

                modelType(i + 1) = 6


            ElseIf modelName = "Semi-log" Then

                modelType(i + 1) = 7

            End If

            ' In SI the column-6 value is divided by 1000 before it is multiplied by thickness. In
            ' the other unit system it is used as entered.
            If frmMain.rbSI.Checked = True Then

                density(i + 1) = frmMain.dgvLayers.Rows(i).Cells(6).Value / 1000

            ElseIf frmMain.rbEMPERICAL.Checked = True Then

                density(i + 1) = frmMain.dgvLayers.Rows(i).Cells(6).Value

            End If

            ' phi has two roles. Method 3 uses it as a friction angle in degrees, and method 2
            ' uses it as a lower bound on the modulus.
            k0Param(i + 1) = frmMain.dgvLayers.Rows(i).Cells(7).Value
            k1Param(i + 1) = frmMain.dgvLayers.Rows(i).Cells(8).Value

            k2Param(i + 1) = frmMain.dgvLayers.Rows(i).Cells(9).Value

            k3Param(i + 1) = frmMain.dgvLayers.Rows(i).Cells(10).Value

            k4Param(i + 1) = frmMain.dgvLayers.Rows(i).Cells(11).Value

            stressPointDepth(i + 1) = frmMain.dgvLayers.Rows(i).Cells(12).Value

            phi(i + 1) = frmMain.dgvLayers.Rows(i).Cells(13).Value

        Next

        ' Running sums over the layers. Example: TH 100 and 200 give ThickNess1 100 and 300, so
        ' geoStress(2) adds 200 × density(2) to geoStress(1).
        For i = 1 To objLESA.NEL
            ThickNess1(i) = ThickNess1(i - 1) + objLESA.TH(i)

            geoStress(i) = geoStress(i - 1) + objLESA.TH(i) * density(i)

            ' A ticked Boolean converts to -1 in VB, so this picks the layers flagged nonlinear.
            ' Each one gets exactly one evaluation point, counted by NXY, and pointLayer maps that
            ' point back to its layer.
            If isNonlinear(i) = 1 Or isNonlinear(i) = -1 Then

                ' Incrementing NXY both counts the points and gives the slot for the new point's
                ' depth, position and layer.
                objLESA.NXY = objLESA.NXY + 1

                objLESA.Z(objLESA.NXY) = stressPointDepth(i)

                ' Vertical geostatic stress at the evaluation depth is the weight of the part of
                ' this layer above the point plus geoStress of all layers above. Example: TH 100
                ' then 200, weights 0.022 and 0.020. A point at stressPointDepth 150 in layer 2
                ' gives 0.020 × |150 − 100| + 2.2 = 3.2.
                SigmaZ1(objLESA.NXY) = density(i) * System.Math.Abs(stressPointDepth(i) - ThickNess1(i - 1)) + geoStress(i - 1)

                ' Example: xnon 0 and 150, m 0.5, depth 200. Single axle with single tire gives
                ' (0, 250); every other combination shifts X too, giving (100, 250).
                If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then

                    objLESA.XP(objLESA.NXY) = xnon(1)

                    objLESA.YP(objLESA.NXY) = xnon(2) + m * objLESA.Z(objLESA.NXY)

                Else

                    objLESA.XP(objLESA.NXY) = xnon(1) + m * objLESA.Z(objLESA.NXY)

                    objLESA.YP(objLESA.NXY) = xnon(2) + m * objLESA.Z(objLESA.NXY)

                End If

                pointLayer(objLESA.NXY) = i
            End If

        Next

        ' With NZ equal to NXY the solver computes every point-depth pair, but only the diagonal
        ' (i, i) is read, which pairs point i with its own depth.
        objLESA.NZ = objLESA.NXY

        iterationNumber = 1

        ' The log is written to the program's startup folder, overwriting any earlier run.
        Dim FileNamePath As String = Application.StartupPath & "/NonlinearModulus.txt"

        ' Each pass solves with the current E values, then overwrites E only for the layers that
        ' own an evaluation point.
        Do

            objLESA.linearAnalysis(objLESA.RegCode, objLESA.NEL, objLESA.NLD, objLESA.NXY, objLESA.NZ, objLESA.E, objLESA.V, objLESA.TH, objLESA.PRES, objLESA.RADIUS, objLESA.XL, objLESA.YL, objLESA.XP, objLESA.YP, objLESA.Z, objLESA.UNIT)

            frmMain.TSSLabel.Text = "Nonlinear iteration:" & iterationNumber

            Application.DoEvents()

            For i = 1 To objLESA.NXY

                ' Saving the input modulus before the models overwrite it is what makes relaxation
                ' and the change test possible.
                eleModulus(iterationNumber, pointLayer(i)) = objLESA.E(pointLayer(i))

                ' The solver's stresses are negated to make compression positive, and overburden
                ' is added. Example: Zstress −50 with SigmaZ1 3.2 gives stressZ = −(−50 − 3.2) =
                ' 53.2.
                norm1 = objLESA.Zstress(i, i) - SigmaZ1(i)

                ' The horizontal geostatic stress is the vertical one times k0Param of that
                ' layer, used for both X and Y.
                norm2 = objLESA.Xstress(i, i) - SigmaZ1(i) * k0Param(pointLayer(i))

                norm3 = objLESA.Ystress(i, i) - SigmaZ1(i) * k0Param(pointLayer(i))

                SigmaZg(iterationNumber, pointLayer(i)) = SigmaZ1(i)
                SigmaXg(iterationNumber, pointLayer(i)) = SigmaZ1(i) * k0Param(pointLayer(i))
                SigmaYg(iterationNumber, pointLayer(i)) = SigmaZ1(i) * k0Param(pointLayer(i))

                stressX = -norm2

                stressY = -norm3

                stressZ = -norm1

                ' With all shears zero, the normal stresses are already principal, and the cubic
                ' below would have K1 = 0.
                If objLESA.XYstress(i, i) = 0 And objLESA.XZstress(i, i) = 0 And objLESA.YZstress(i, i) = 0 Then

                Else
                    If frmMain.chbPriStress.Checked = True Then
                        sz = -norm1
                        sx = -norm2
                        sy = -norm3
                        txy = -objLESA.XYstress(i, i)
                        txz = -objLESA.XZstress(i, i)
                        tyz = -objLESA.YZstress(i, i)

                        ' C1, C2 and C3 are the stress invariants, and the roots of the
                        ' characteristic cubic are found with the trigonometric method.
                        C1 = sx + sy + sz
                        C2 = sx * sy + sy * sz + sx * sz - txy ^ 2 - txz ^ 2 - tyz ^ 2
                        C3 = sx * sy * sz - sx * tyz ^ 2 - sy * txz ^ 2 - sz * txy ^ 2 + 2 * txy * tyz * txz

                        K1 = (3 * C2 - C1 ^ 2) / 9
                        K2 = (2 * C1 ^ 3 - 9 * C1 * C2 + 27 * C3) / 54

                        ' Any nonzero shear makes the roots unequal, which keeps K1 negative and
                        ' the square roots real. Acos returns θ in [0, π], so cos(θ/3) is the
                        ' largest factor, stressY gets the smallest root and stressX the middle
                        ' one.
                        theta = System.Math.Acos(K2 / System.Math.Sqrt(-K1 ^ 3))
                        stressZ = 2 * System.Math.Sqrt(-K1) * System.Math.Cos(theta / 3) + C1 / 3
                        stressY = 2 * System.Math.Sqrt(-K1) * System.Math.Cos((theta + 2 * 3.14159) / 3) + C1 / 3
                        stressX = 2 * System.Math.Sqrt(-K1) * System.Math.Cos((theta + 4 * 3.14159) / 3) + C1 / 3

                    End If
                End If

                ' Method 1 clamps tension to zero. Method 2 leaves the stresses as they are here
                ' and acts only through the modulus floor further down.
                Select Case Numbernonlinear

                    Case 1
                        If stressX < 0 Then stressX = 0
                        If stressY < 0 Then stressY = 0
                        If stressZ < 0 Then stressZ = 0

                    Case 2
                        stressX = stressX
                        stressY = stressY
                        stressZ = stressZ

                    Case 3
                        ' Method 3 replaces a tensile horizontal stress with stressZ × tan²(45° −
                        ' φ/2), the Rankine active ratio, with phi in degrees.
                        ' Example: φ = 30° gives tan²(30°) = 1/3, so stressZ 90 gives 30. Absolute
                        ' values then keep every stress non-negative.
                        If stressY < 0 Then stressY = stressZ * (System.Math.Tan(0.7853975 - phi(pointLayer(i)) * 0.017453278 / 2) ^ 2)
                        If stressX < 0 Then stressX = stressZ * (System.Math.Tan(0.7853975 - phi(pointLayer(i)) * 0.017453278 / 2) ^ 2)
                        stressX = Math.Abs(stressX)
                        stressY = Math.Abs(stressY)
                        stressZ = Math.Abs(stressZ)
                End Select

                SigmaZ(iterationNumber, pointLayer(i)) = stressZ
                SigmaX(iterationNumber, pointLayer(i)) = stressX
                SigmaY(iterationNumber, pointLayer(i)) = stressY

                ' Each model replaces E for the point's layer. Model 1 example: k1 50000, k2 0.5,
                ' bulk 300, p0 100 gives 50000 × √3 ≈ 86603.
                If modelType(pointLayer(i)) = 1 Then

                    bulkStress = stressX + stressY + stressZ

                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * (bulkStress / p0) ^ k2Param(pointLayer(i))

                End If

                If modelType(pointLayer(i)) = 2 Then

                    bulkStress = stressX + stressY + stressZ

                    ' deviatorStress is the largest-magnitude stress minus the mean of the other
                    ' two, taken as a magnitude.
                    deviatorStress = Math.Abs(maxstress(stressX, stressY, stressZ) - 0.5 * (minstress(stressX, stressY, stressZ) + Intstress(stressX, stressY, stressZ)))

                    ' Uzan scales by p0 so that k1 stays dimensionless. A negative bulk or
                    ' deviator raised to a fractional power gives NaN.
                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * p0 * (bulkStress / p0) ^ k2Param(pointLayer(i)) * (deviatorStress / p0) ^ k3Param(pointLayer(i))

                End If

                If modelType(pointLayer(i)) = 3 Then

                    bulkStress = stressX + stressY + stressZ

                    ' octShearStress is the octahedral shear stress, one third of the root of the
                    ' summed squared differences. Example: 300, 100, 100 gives √80000 / 3 ≈ 94.3.
                    octShearStress = Math.Sqrt((stressX - stressY) ^ 2 + (stressX - stressZ) ^ 2 + (stressY - stressZ) ^ 2) / 3
                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * p0 * (bulkStress / p0) ^ k2Param(pointLayer(i)) * (octShearStress / p0) ^ k3Param(pointLayer(i))

                End If

                If modelType(pointLayer(i)) = 4 Then

                    bulkStress = stressX + stressY + stressZ

                    octShearStress = Math.Sqrt((stressX - stressY) ^ 2 + (stressX - stressZ) ^ 2 + (stressY - stressZ) ^ 2) / 3
                    ' Adding 1 keeps the shear term's base at least 1, so zero octahedral shear
                    ' leaves a factor of 1 instead of 0.
                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * p0 * (bulkStress / p0) ^ k2Param(pointLayer(i)) * (octShearStress / p0 + 1) ^ k3Param(pointLayer(i))

                End If

                If modelType(pointLayer(i)) = 5 Then

                    ' Example with stresses −5, 3 and 4: maxstress gives −5, minstress 3 and
                    ' Intstress 4, so deviatorStress = |−5 − 3.5| = 8.5.
                    deviatorStress = Math.Abs(maxstress(stressX, stressY, stressZ) - 0.5 * (minstress(stressX, stressY, stressZ) + Intstress(stressX, stressY, stressZ)))


                    ' k2 is the breakpoint in deviatorStress, k3 the slope below it and k4 the slope
                    ' above it. Both branches equal k1 at the breakpoint. Example: k1 50000, k2 30,
                    ' k3 1000, k4 200 gives 70000 at deviatorStress 10 and 48000 at deviatorStress
                    ' 40.
                    If deviatorStress <= k2Param(pointLayer(i)) Then

                        objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) + k3Param(pointLayer(i)) * (k2Param(pointLayer(i)) - deviatorStress)

                    ElseIf deviatorStress > k2Param(pointLayer(i)) Then

                        objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) - k4Param(pointLayer(i)) * (deviatorStress - k2Param(pointLayer(i)))

                    End If

                End If

                If modelType(pointLayer(i)) = 6 Then

                    ' Leaving here skips the log and the results grid. Moduli already written to
                    ' dgvLayers in this or earlier passes remain there.
                    If Numbernonlinear <> 3 Then

                        MsgBox("NCHRP 1-28 nonlinear model must be implemented using 3rd method of stress modification. Change stress modification to 3 for this nonlinear method.", vbExclamation, "NonPAS")

                        Exit Sub

                    End If

                    ' Confining stress is the mean of the two smaller-magnitude stresses, and the
                    ' deviator is taken against it.
                    confiningStress = 0.5 * (minstress(stressX, stressY, stressZ) + Intstress(stressX, stressY, stressZ))

                    deviatorStress = Math.Abs(maxstress(stressX, stressY, stressZ) - confiningStress)

                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * p0 * (confiningStress / p0) ^ k2Param(pointLayer(i)) * (deviatorStress / p0) ^ k3Param(pointLayer(i))

                End If

                If modelType(pointLayer(i)) = 7 Then

                    If Numbernonlinear <> 3 Then

                        MsgBox("Semi-log nonlinear model must be implemented using 3rd method of stress modification. Change stress modification to 3 for this nonlinear method.", vbExclamation, "NonPAS")

                        Exit Sub
                    End If

                    confiningStress = 0.5 * (minstress(stressX, stressY, stressZ) + Intstress(stressX, stressY, stressZ))

                    deviatorStress = Math.Abs(maxstress(stressX, stressY, stressZ) - confiningStress)


                    ' The semi-log form raises k2 and k3 to the normalized stresses, so E grows
                    ' exponentially with them when k2 and k3 are above 1.
                    objLESA.E(pointLayer(i)) = k1Param(pointLayer(i)) * p0 * k2Param(pointLayer(i)) ^ (confiningStress / p0) * k3Param(pointLayer(i)) ^ (deviatorStress / p0)

                End If

                ' Method 2 floors the modulus at phi. NaN is tested separately because any
                ' comparison with NaN is False. A negative bulk stress raised to a fractional
                ' power gives NaN, and methods 1 and 3 leave that NaN in place.
                If Numbernonlinear = 2 And (objLESA.E(pointLayer(i)) < phi(pointLayer(i)) Or Double.IsNaN(objLESA.E(pointLayer(i)))) Then
                    objLESA.E(pointLayer(i)) = phi(pointLayer(i))
                End If

                ' Relaxation moves E only part of the way. Example: old 100, model 200, txtRF 0.5
                ' gives 150, and txtRF 1 takes the model value fully.
                objLESA.E(pointLayer(i)) = eleModulus(iterationNumber, pointLayer(i)) + (objLESA.E(pointLayer(i)) - eleModulus(iterationNumber, pointLayer(i))) * System.Convert.ToDouble(frmMain.txtRF.Value)

                ' Grid row is layer − 1. The grid's E column is what the next run reads, so a
                ' later run starts from these moduli.
                frmMain.dgvLayers.Rows(pointLayer(i) - 1).Cells(1).Value = Format(CSng(objLESA.E(pointLayer(i))), "0.0")

            Next

            ' Example: udMNOI 5 allows passes 1 to 6. The sixth pass exits without a convergence
            ' test, so eleModulus needs udMNOI + 1 rows.
            If iterationNumber > CInt(frmMain.udMNOI.Text) Then

            Else
                For pointNo = 1 To objLESA.NXY

                    ' A point counts as converged when its modulus changed by no more than udTFNA
                    ' × new E. Example: tolerance 0.01 and E 150 allow a change of 1.5. Any single
                    ' point above that starts another pass through NextIteration.
                    If Math.Abs(objLESA.E(pointLayer(pointNo)) - eleModulus(iterationNumber, pointLayer(pointNo))) > frmMain.udTFNA.Text * objLESA.E(pointLayer(pointNo)) Then

                        iterationNumber = iterationNumber + 1
                        GoTo NextIteration

                    End If

                Next

            End If

            Exit Do

' The label sits just before Loop, so GoTo NextIteration starts another pass, while falling through
' to Exit Do ends the iteration.
NextIteration:
        Loop

        ' File number 1 in Output mode creates or truncates the log.
        FileOpen(1, FileNamePath, OpenMode.Output)

        For i = 1 To objLESA.NEL

            ' Only rows whose flag was ticked appear in the log, each with one block per pass run.
            If isNonlinear(i) <> -1 Then

                Continue For

            End If

            PrintLine(1, "---------------------------------------------------------------------------------------")
            PrintLine(1, "Layer No.:" & i)
            PrintLine(1, "---------------------------------------------------------------------------------------")

            For kloop = 1 To iterationNumber

                ' eleModulus(kloop, i) is the modulus fed into pass kloop. The final line shows E
                ' after the last update.
                PrintLine(1, "Modulus For interation " & kloop & ": " & Format(eleModulus(kloop, i), "0.0"))
                PrintLine(1, "")

                PrintLine(1, "Geostatic stress in Z direction: " & Format(SigmaZg(kloop, i), "0.0000"))
                PrintLine(1, "Geostatic stress in X direction: " & Format(SigmaXg(kloop, i), "0.0000"))
                PrintLine(1, "Geostatic stress in Y direction: " & Format(SigmaYg(kloop, i), "0.0000"))

                ' With principal stresses ticked, the three values print as largest, middle and
                ' smallest for points that had any nonzero shear; points with no shear print their
                ' X, Y and Z values.
                If frmMain.chbPriStress.Checked = False Then

                    PrintLine(1, "Modified stress in Z direction including geostatic stress: " & Format(SigmaZ(kloop, i), "0.0000"))
                    PrintLine(1, "Modified stress in X direction including geostatic stress: " & Format(SigmaX(kloop, i), "0.0000"))
                    PrintLine(1, "Modified stress in Y direction including geostatic stress: " & Format(SigmaY(kloop, i), "0.0000"))
                ElseIf frmMain.chbPriStress.Checked = True Then

                    PrintLine(1, "Modified 1st Principal stress including geostatic stress: " & Format(SigmaZ(kloop, i), "0.0000"))
                    PrintLine(1, "Modified 2nd Principal stress including geostatic stress: " & Format(SigmaX(kloop, i), "0.0000"))
                    PrintLine(1, "Modified 3rd Principal stress including geostatic stress: " & Format(SigmaY(kloop, i), "0.0000"))

                End If

            Next
            PrintLine(1, "Final Modulus For layer " & i & ": " & Format(objLESA.E(i), "0.0"))

        Next

        PrintLine(1, "---------------------------------------------------------------------------------------")
        PrintLine(1, "Final Moduli")
        PrintLine(1, "---------------------------------------------------------------------------------------")

        ' The summary repeats only the flagged layers; GoTo NextLayer skips the rest the same way
        ' Continue For does above.
        For layerNo = 1 To objLESA.NEL

            If isNonlinear(layerNo) <> -1 Then

                GoTo NextLayer
            End If

            PrintLine(1, "Convergenced Modulus For layer " & layerNo & ": " & Format(objLESA.E(layerNo), "0.0"))

NextLayer:

        Next

        FileClose(1)

        ' Showing the file in RTB gives the user the iteration log alongside the results grid.
        frmMain.RTB.LoadFile(FileNamePath, RichTextBoxStreamType.PlainText)

        ' The evaluation points are replaced by the user's points, while E keeps the converged
        ' moduli, so this final solve reflects them.
        objLESA.NXY = frmMain.txtNXY.Text

        For i = 0 To objLESA.NXY - 1
            objLESA.XP(i + 1) = frmMain.dgvXYpoints.Rows(i).Cells(1).Value

            objLESA.YP(i + 1) = frmMain.dgvXYpoints.Rows(i).Cells(2).Value

        Next

        objLESA.NZ = frmMain.txtNZ.Text

        For i = 0 To objLESA.NZ - 1
            objLESA.Z(i + 1) = frmMain.dgvZpoints.Rows(i).Cells(1).Value

        Next


        objLESA.linearAnalysis(objLESA.RegCode, objLESA.NEL, objLESA.NLD, objLESA.NXY, objLESA.NZ, objLESA.E, objLESA.V, objLESA.TH, objLESA.PRES, objLESA.RADIUS, objLESA.XL, objLESA.YL, objLESA.XP, objLESA.YP, objLESA.Z, objLESA.UNIT)

        ' The status counts the final solve as one more iteration.
        frmMain.TSSLabel.Text = "Nonlinear iteration:" & iterationNumber + 1

        Application.DoEvents()

        count = 0

        ' Row index is (i − 1) × NZ + (j − 1). Example: NXY 2, NZ 3 puts point 2 at depth 1 in row
        ' 3.
        frmMain.dgvResults.RowCount = objLESA.NXY * objLESA.NZ

        For i = 1 To objLESA.NXY
            For j = 1 To objLESA.NZ

                frmMain.dgvResults.Rows(count).Cells(0).Value = Format(count + 1, "0")

                frmMain.dgvResults.Rows(count).Cells(1).Value = Format(objLESA.XP(i), "0.00")

                frmMain.dgvResults.Rows(count).Cells(2).Value = Format(objLESA.YP(i), "0.00")

                frmMain.dgvResults.Rows(count).Cells(3).Value = Format(objLESA.Z(j), "0.00")

                ' Stresses and strains are negated so compression shows positive, and strains are
                ' scaled by 10^6 to microstrain. Deflections keep the solver's sign.
                frmMain.dgvResults.Rows(count).Cells(4).Value = Format(-objLESA.Xstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(5).Value = Format(-objLESA.Ystress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(6).Value = Format(-objLESA.Zstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(7).Value = Format(-objLESA.Xstrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(8).Value = Format(-objLESA.Ystrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(9).Value = Format(-objLESA.Zstrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(10).Value = Format(-objLESA.XYstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(11).Value = Format(-objLESA.XZstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(12).Value = Format(-objLESA.YZstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(13).Value = Format(-objLESA.XYStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(14).Value = Format(-objLESA.XZStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(15).Value = Format(-objLESA.YZStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(16).Value = Format(objLESA.XDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(17).Value = Format(objLESA.YDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(18).Value = Format(objLESA.ZDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(19).Value = Format(-objLESA.Prin1Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(20).Value = Format(-objLESA.Prin2Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(21).Value = Format(-objLESA.Prin3Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(22).Value = Format(-objLESA.Prin1Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(23).Value = Format(-objLESA.Prin2Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(24).Value = Format(-objLESA.Prin3Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(25).Value = Format(-objLESA.Prin1SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(26).Value = Format(-objLESA.Prin2SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(27).Value = Format(-objLESA.Prin3SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(28).Value = Format(-objLESA.Prin1SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(29).Value = Format(-objLESA.Prin2SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(30).Value = Format(-objLESA.Prin3SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(31).Value = Format(-objLESA.MaxshearStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(32).Value = Format(-objLESA.NormalOctaStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(33).Value = Format(-objLESA.ShearOctaStress(i, j), "0.000")

                ' HPTS is scaled by 10^6 like the strains.
                frmMain.dgvResults.Rows(count).Cells(34).Value = Format(-objLESA.HPTS(i, j) * 1000000, "0.000")

                count += 1

            Next

        Next

    End Sub

    ''' <summary>
    ''' Single solve with the grid moduli as typed. RTB is cleared first, so a log from an earlier
    ''' nonlinear run does not stay beside these results.
    ''' </summary>
    Sub Linearanalysis()
        frmMain.RTB.Clear()
        Dim i, j, count As Integer

        Dim objLESA As New ClassLESA
        objLESA.RegCode = "A123-B345-C567-D789"

        ' Load layout, points and layers are read as in the nonlinear path, except that the
        ' evaluation points come straight from dgvXYpoints and dgvZpoints.
        objLESA.NEL = frmMain.dgvLayers.RowCount

        If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 1

            objLESA.XL(1) = 0

            objLESA.YL(1) = 0

        ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 2
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = 0
            objLESA.YL(2) = frmMain.txtDisTire.Text

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 2
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 4
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = 0
            objLESA.YL(2) = frmMain.txtDisTire.Text

            objLESA.XL(3) = frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

            objLESA.XL(4) = frmMain.txtDisAxle.Text
            objLESA.YL(4) = frmMain.txtDisTire.Text

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then

            objLESA.NLD = 3
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

            objLESA.XL(3) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then

            objLESA.NLD = 6
            objLESA.XL(1) = 0
            objLESA.YL(1) = 0

            objLESA.XL(2) = frmMain.txtDisAxle.Text
            objLESA.YL(2) = 0

            objLESA.XL(3) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(3) = 0

            objLESA.XL(4) = 0
            objLESA.YL(4) = frmMain.txtDisTire.Text

            objLESA.XL(5) = frmMain.txtDisAxle.Text
            objLESA.YL(5) = frmMain.txtDisTire.Text

            objLESA.XL(6) = 2 * frmMain.txtDisAxle.Text
            objLESA.YL(6) = frmMain.txtDisTire.Text

        End If

        objLESA.PRES = frmMain.txtTP.Text

        objLESA.RADIUS = frmMain.txtRADI.Text

        objLESA.NXY = frmMain.txtNXY.Text

        For i = 0 To objLESA.NXY - 1
            objLESA.XP(i + 1) = frmMain.dgvXYpoints.Rows(i).Cells(1).Value

            objLESA.YP(i + 1) = frmMain.dgvXYpoints.Rows(i).Cells(2).Value

        Next

        objLESA.NZ = frmMain.txtNZ.Text

        For i = 0 To objLESA.NZ - 1
            objLESA.Z(i + 1) = frmMain.dgvZpoints.Rows(i).Cells(1).Value

        Next

        If frmMain.rbSI.Checked = True Then
            objLESA.UNIT = "SI"

        ElseIf frmMain.rbEMPERICAL.Checked = True Then
            objLESA.UNIT = "Imperical"

        End If

        For i = 0 To objLESA.NEL - 1
            objLESA.E(i + 1) = frmMain.dgvLayers.Rows(i).Cells(1).Value

            objLESA.V(i + 1) = frmMain.dgvLayers.Rows(i).Cells(2).Value

            objLESA.TH(i + 1) = frmMain.dgvLayers.Rows(i).Cells(3).Value
            If i = objLESA.NEL - 1 Then

                objLESA.TH(i + 1) = 0

            End If

        Next

        If objLESA.UNIT = "SI" Then

            objLESA.PRES = objLESA.PRES

            objLESA.RADIUS = objLESA.RADIUS

            For j = 1 To objLESA.NEL

                objLESA.E(j) = objLESA.E(j)
                objLESA.TH(j) = objLESA.TH(j)

            Next

            For j = 1 To objLESA.NLD

                objLESA.XL(j) = objLESA.XL(j)
                objLESA.YL(j) = objLESA.YL(j)

            Next

            For j = 1 To objLESA.NZ

                objLESA.Z(j) = objLESA.Z(j)

            Next
            For j = 1 To objLESA.NXY

                objLESA.XP(j) = objLESA.XP(j)
                objLESA.YP(j) = objLESA.YP(j)

            Next

        End If

        ' Unlike the nonlinear path, this solve runs every XY point against every depth, and all
        ' pairs are displayed.
        objLESA.linearAnalysis(objLESA.RegCode, objLESA.NEL, objLESA.NLD, objLESA.NXY, objLESA.NZ, objLESA.E, objLESA.V, objLESA.TH, objLESA.PRES, objLESA.RADIUS, objLESA.XL, objLESA.YL, objLESA.XP, objLESA.YP, objLESA.Z, objLESA.UNIT)

        count = 0

        ' Same row layout and sign conventions as the nonlinear path's results grid.
        frmMain.dgvResults.RowCount = objLESA.NXY * objLESA.NZ


        For i = 1 To objLESA.NXY
            For j = 1 To objLESA.NZ

                frmMain.dgvResults.Rows(count).Cells(0).Value = Format(count + 1, "0")

                frmMain.dgvResults.Rows(count).Cells(1).Value = Format(objLESA.XP(i), "0.00")

                frmMain.dgvResults.Rows(count).Cells(2).Value = Format(objLESA.YP(i), "0.00")

                frmMain.dgvResults.Rows(count).Cells(3).Value = Format(objLESA.Z(j), "0.00")

                frmMain.dgvResults.Rows(count).Cells(4).Value = Format(-objLESA.Xstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(5).Value = Format(-objLESA.Ystress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(6).Value = Format(-objLESA.Zstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(7).Value = Format(-objLESA.Xstrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(8).Value = Format(-objLESA.Ystrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(9).Value = Format(-objLESA.Zstrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(10).Value = Format(-objLESA.XYstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(11).Value = Format(-objLESA.XZstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(12).Value = Format(-objLESA.YZstress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(13).Value = Format(-objLESA.XYStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(14).Value = Format(-objLESA.XZStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(15).Value = Format(-objLESA.YZStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(16).Value = Format(objLESA.XDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(17).Value = Format(objLESA.YDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(18).Value = Format(objLESA.ZDefl(i, j), "0.00000")

                frmMain.dgvResults.Rows(count).Cells(19).Value = Format(-objLESA.Prin1Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(20).Value = Format(-objLESA.Prin2Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(21).Value = Format(-objLESA.Prin3Stress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(22).Value = Format(-objLESA.Prin1Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(23).Value = Format(-objLESA.Prin2Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(24).Value = Format(-objLESA.Prin3Strain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(25).Value = Format(-objLESA.Prin1SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(26).Value = Format(-objLESA.Prin2SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(27).Value = Format(-objLESA.Prin3SStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(28).Value = Format(-objLESA.Prin1SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(29).Value = Format(-objLESA.Prin2SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(30).Value = Format(-objLESA.Prin3SStrain(i, j) * 1000000, "0.000")

                frmMain.dgvResults.Rows(count).Cells(31).Value = Format(-objLESA.MaxshearStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(32).Value = Format(-objLESA.NormalOctaStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(33).Value = Format(-objLESA.ShearOctaStress(i, j), "0.000")

                frmMain.dgvResults.Rows(count).Cells(34).Value = Format(-objLESA.HPTS(i, j) * 1000000, "0.000")

                count += 1

            Next

        Next

        frmMain.TSSLabel.Text = "Design is Complete..."
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Returns the argument with the smallest magnitude, keeping its sign, and a later argument
    ''' wins ties. Example: (−5, 3, 4) gives 3. No return type is declared, so VB returns Object and
    ''' converts it where used.
    ''' </summary>
    Private Function minstress(ByVal stress1 As Double, ByVal stress2 As Double, ByVal stress3 As Double)

        minstress = stress1

        If Math.Abs(stress2) <= Math.Abs(minstress) Then

            minstress = stress2

        End If

        If Math.Abs(stress3) <= Math.Abs(minstress) Then

            minstress = stress3

        End If

    End Function

    ''' <summary>
    ''' Returns the argument with the largest magnitude, sign kept, and a later argument wins ties.
    ''' Example: (−5, 3, 4) gives −5.
    ''' </summary>
    Private Function maxstress(ByVal stress1 As Double, ByVal stress2 As Double, _
                                ByVal stress3 As Double)

        maxstress = stress1

        If Math.Abs(stress2) >= Math.Abs(maxstress) Then

            maxstress = stress2

        End If

        If Math.Abs(stress3) >= Math.Abs(maxstress) Then

            maxstress = stress3

        End If

    End Function

    ''' <summary>
    ''' Starts from stress1 and replaces it with stress2, then stress3, when that one's magnitude
    ''' lies between the other two. Example: (−5, 3, 4) gives 4. With all three magnitudes equal,
    ''' stress3 is returned.
    ''' </summary>
    Private Function Intstress(ByVal stress1 As Double, ByVal stress2 As Double, ByVal stress3 As Double)

        Intstress = stress1

        If Math.Abs(stress2) >= Math.Abs(stress1) And Math.Abs(stress2) <= Math.Abs(stress3) Or _
        Math.Abs(stress2) >= Math.Abs(stress3) And Math.Abs(stress2) <= Math.Abs(stress1) Then

            Intstress = stress2

        End If

        If Math.Abs(stress3) >= Math.Abs(stress1) And Math.Abs(stress3) <= Math.Abs(stress2) Or _
        Math.Abs(stress3) >= Math.Abs(stress2) And Math.Abs(stress3) <= Math.Abs(stress1) Then

            Intstress = stress3

        End If

    End Function

End Module
