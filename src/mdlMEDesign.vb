''' <summary>
''' Computes pavement layer moduli and design results from the inputs on frmMain. Design first
''' copies the wheel layout, tire data and layer properties into a ClassLESA instance. It then
''' repeats linearAnalysis, using the stresses plus geostatic stress at one point per flagged layer
''' to update that layer's modulus through the chosen model, until the change is within tolerance or
''' the pass limit is reached. Next it writes a per-layer log, shows it in RTB, replaces the
''' evaluation points with the design control points and depths, and runs one more analysis. Finally
''' it applies each criterion's transfer function to the worst response. The three private helpers
''' order principal stresses by magnitude for the deviator terms.
''' </summary>
Public Module mdlMEDesign
    ''' <summary>
    ''' Takes no arguments and returns nothing: every input comes from frmMain controls and every
    ''' result goes back to its grids, status label, RTB and a text file. All work runs on the UI
    ''' thread. The fixed array bounds below (20 layers, 100 or 200 passes) limit how large an input
    ''' it can handle.
    ''' </summary>
    Public Sub Design() 'This is the main code
        Dim Vv(20) As Double, PISON(20) As Double, phi(20) As Double
        ' The history arrays are indexed as (pass number, layer number) and are filled during the
        ' nonlinear loop. They are read back only when the log file is written.
        Dim eleModulus(100, 20) As Double, SigmaZg(200, 20) As Single, SigmaX(200, 20) As Single
        Dim kloop As Integer
        Dim S2 As Double
        Dim J As Integer, Numbernonlinear As Byte, k0Param(20) As Double
        Dim P1(2) As Double, density(20) As Double
        Dim SigmaYg(200, 20) As Single, SigmaXg(200, 20) As Single, Esd(100, 20) As Double
        Dim FileNamePath As String, O1 As Double, O2 As Double
        Dim LESA As ClassLESA
        Dim iterationNumber As Byte, Sigma3 As Double
        Dim stress1 As Double, stress3 As Double, stress2 As Double
        Dim C1 As Double, C2 As Double, tyz As Double
        Dim txy As Double, txz As Double, t1 As Double, t2 As Double, t3 As Double
        Dim C3 As Double
        Dim NR As Double, T As Double, l As Integer, theta As Double
        Dim k1Param(20) As Double, k2Param(20) As Double, k3Param(20) As Double, k4Param(20) As Double
        Dim stressPointDepth(20) As Double, Granl(20) As Double, S As Double
        Dim isNonlinear(20) As Boolean
        Dim modelName As String, modelType(20) As Byte
        Dim pointLayer(20) As Integer
        Dim ThickNess1(20) As Double, geoStress(20) As Double, SigmaZ1(20) As Double, SigmaZ(200, 20) As Single, SigmaY(200, 20) As Single, E0(20) As Double
        Dim MaxEpre As Double, octShearStress As Double, Ppc As Double, EE As Double
        Dim MaxEpri As Double, MaxXstrain As Double, MaxvertStrain As Double, MaxvertStress As Double
        Dim J2 As Integer

        ' DoEvents lets the status label repaint. Without it the label would only update after the
        ' whole run, because the work blocks the message loop.
        frmMain.TSSLabel.Text = "Design Started...!"
        Application.DoEvents()
        ' Index 0 of E0, ThickNess1, geoStress and SigmaZ1 seeds the running sums that read
        ' element J − 1 while J starts at 1.
        l = 0
        E0(0) = 0
        ThickNess1(0) = 0
        geoStress(0) = 0
        SigmaZ1(0) = 0
        ' Geometry, loads, moduli and analysis results are all held on this one object. The same
        ' instance serves both the nonlinear passes and the final design analysis.
        LESA = New ClassLESA
        ' RegCode is passed as the first argument of every linearAnalysis call below.
        LESA.RegCode = "A123-B345-C567-D789"

        ' Selects how stresses are modified before a model is applied: 1, 2 or 3 in the Select
        ' Case further down. Models 6 and 7 abort the run unless it is 3.
        Numbernonlinear = frmMain.udNonlinearMethod.Value


        '--------------------------------------------------------------------------'
        'read layer characteristics and convert them to program variables:'
        If frmMain.rbSI.Checked = True Then
            ' UNIT is handed unchanged to linearAnalysis. The same radio buttons also decide below
            ' whether densities are scaled.
            LESA.UNIT = "SI"
        ElseIf frmMain.rbEMPERICAL.Checked = True Then
            LESA.UNIT = "Imperical"
        End If

        ' One layer per grid row. Layer arrays here are 1-based, and most are declared to index
        ' 20, while layerTop and layerBottom stop at 12.
        LESA.NEL = frmMain.dgvLayers.RowCount() 'number of layers
        'Read Parameters FOR EACH LAYER:
        If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then
            ' Each branch places wheels by 1-based index. Dual tires add a copy offset along Y by
            ' txtDisTire, tandem axles offset along X by txtDisAxle, and tridem puts axles at 0, d
            ' and 2d. For example, tandem dual with tire spacing 0.3 and axle spacing 1.2 gives
            ' wheels at (0,0), (0,0.3), (1.2,0) and (1.2,0.3). A combination matching none of the
            ' branches leaves NLD, XL and YL unset here.
            LESA.NLD = 1
            LESA.XL(1) = 0
            LESA.YL(1) = 0
        ElseIf frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Dual" Then
            LESA.NLD = 2
            LESA.XL(1) = 0
            LESA.YL(1) = 0
            LESA.XL(2) = 0
            LESA.YL(2) = CDbl(frmMain.txtDisTire.Text)
        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Single" Then
            LESA.NLD = 2
            LESA.XL(1) = 0
            LESA.YL(1) = 0
            LESA.XL(2) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(2) = 0
        ElseIf frmMain.cmbAxleType.Text = "Tandem" And frmMain.cmbTireType.Text = "Dual" Then
            LESA.NLD = 4
            LESA.XL(1) = 0
            LESA.YL(1) = 0
            LESA.XL(2) = 0
            LESA.YL(2) = CDbl(frmMain.txtDisTire.Text)
            LESA.XL(3) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(3) = 0
            LESA.XL(4) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(4) = CDbl(frmMain.txtDisTire.Text)
        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Single" Then
            LESA.NLD = 3
            LESA.XL(1) = 0
            LESA.YL(1) = 0
            LESA.XL(2) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(2) = 0
            LESA.XL(3) = 2 * CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(3) = 0
        ElseIf frmMain.cmbAxleType.Text = "Tridem" And frmMain.cmbTireType.Text = "Dual" Then
            LESA.NLD = 6
            LESA.XL(1) = 0
            LESA.YL(1) = 0
            LESA.XL(2) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(2) = 0
            LESA.XL(3) = 2 * CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(3) = 0
            LESA.XL(4) = 0
            LESA.YL(4) = CDbl(frmMain.txtDisTire.Text)
            LESA.XL(5) = CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(5) = CDbl(frmMain.txtDisTire.Text)
            LESA.XL(6) = 2 * CDbl(frmMain.txtDisAxle.Text)
            LESA.YL(6) = CDbl(frmMain.txtDisTire.Text)
        End If

        ' PRES and RADIUS are read once from txtTP and txtRADI. They apply to every wheel passed
        ' to linearAnalysis.
        LESA.PRES = CDbl(frmMain.txtTP.Text)
        LESA.RADIUS = CDbl(frmMain.txtRADI.Text)
        ''--------------------------------------------------------------------------'


        ''--------------------------------------------------------------------------'
        ''Nonlinear parameters:'
        P1(1) = CDbl(frmMain.txtXNonlinear.Text)
        ' The nonlinear evaluation point for each flagged layer is built below as P1 plus S times
        ' its depth. P1(1) and P1(2) are the X and Y values at depth zero, and S is the shift per
        ' unit depth.
        P1(2) = CDbl(frmMain.txtYNonlinear.Text)
        S = CDbl(frmMain.txtSlopeNonlinear.Text)
        ' Ppc divides every stress term in the modulus models below. A zero here makes those
        ' ratios undefined.
        Ppc = CDbl(frmMain.txtP0.Text)
        ''--------------------------------------------------------------------------'



        ''--------------------------------------------------------------------------'
        For J = 0 To LESA.NEL - 1
            ' Grid rows are 0-based while LESA arrays are 1-based, so row J fills index J + 1.
            ' Cells 1 to 3 hold modulus, Poisson's ratio and thickness.
            LESA.E(J + 1) = CDbl(frmMain.dgvLayers.Rows(J).Cells(1).Value)
            LESA.V(J + 1) = CDbl(frmMain.dgvLayers.Rows(J).Cells(2).Value)
            LESA.TH(J + 1) = CDbl(frmMain.dgvLayers.Rows(J).Cells(3).Value)
            ' The last layer's thickness is forced to 0 whatever the grid holds. This feeds the
            ' depth sums below and layerBottom later.
            If J = LESA.NEL - 1 Then LESA.TH(J + 1) = 0
            isNonlinear(J + 1) = CBool(frmMain.dgvLayers.Rows(J).Cells(4).Value)
            modelName = CStr(frmMain.dgvLayers.Rows(J).Cells(5).Value)
            ' modelType codes 1 to 7 select the update formulas in the loop. An unrecognised name
            ' leaves the code at 0, so no formula changes that layer's modulus; only the
            ' relaxation and the method-2 lower bound still apply.
            Select Case modelName
                Case "K-Teta"
                    modelType(J + 1) = 1
                Case "Uzan"
                    modelType(J + 1) = 2
                Case "Universal"
                    modelType(J + 1) = 3
                Case "MEPDG"
                    modelType(J + 1) = 4
                Case "Bilinear"
                    modelType(J + 1) = 5
                Case "NCHRP 1-28"
                    modelType(J + 1) = 6
                Case "Semi-log"
                    modelType(J + 1) = 7
            End Select
            If frmMain.rbSI.Checked = True Then
                ' In SI mode the density cell is divided by 1000 before it is summed into
                ' geoStress. In the other mode it is used as entered.
                density(J + 1) = CDbl(frmMain.dgvLayers.Rows(J).Cells(6).Value) / 1000
            ElseIf frmMain.rbEMPERICAL.Checked = True Then
                density(J + 1) = frmMain.dgvLayers.Rows(J).Cells(6).Value
            End If
            ' Cells 7 to 13 hold k0Param, k1Param to k4Param, the evaluation depth and phi. No
            ' conversion is done, so each cell must already hold a number.
            k0Param(J + 1) = frmMain.dgvLayers.Rows(J).Cells(7).Value
            k1Param(J + 1) = frmMain.dgvLayers.Rows(J).Cells(8).Value
            k2Param(J + 1) = frmMain.dgvLayers.Rows(J).Cells(9).Value
            k3Param(J + 1) = frmMain.dgvLayers.Rows(J).Cells(10).Value
            k4Param(J + 1) = frmMain.dgvLayers.Rows(J).Cells(11).Value
            stressPointDepth(J + 1) = frmMain.dgvLayers.Rows(J).Cells(12).Value
            phi(J + 1) = frmMain.dgvLayers.Rows(J).Cells(13).Value
        Next J

        ' After this loop ThickNess1(J) is the depth to the bottom of layer J and geoStress(J) is
        ' the overburden there. Both are cumulative over all layers above, flagged or not.
        For J = 1 To LESA.NEL
            ThickNess1(J) = ThickNess1(J - 1) + LESA.TH(J)
            geoStress(J) = geoStress(J - 1) + LESA.TH(J) * density(J)
            ' Only layers whose checkbox is set get an evaluation point. NXY counts them in the
            ' order the layers appear, so point numbers need not match layer numbers.
            If isNonlinear(J) = 1 Or isNonlinear(J) = -1 Then
                LESA.NXY = LESA.NXY + 1
                LESA.Z(LESA.NXY) = stressPointDepth(J)
                ' Overburden at depth stressPointDepth is the weight of the full layers above plus
                ' density times the distance into this layer. For example, with TH 100 and 200,
                ' density 0.02 and 0.018, and stressPointDepth 150 in layer 2: 2 + 0.018·50 = 2.9.
                SigmaZ1(LESA.NXY) = density(J) * Math.Abs(stressPointDepth(J) - ThickNess1(J - 1)) + geoStress(J - 1)
                ' With a single wheel only the Y coordinate moves with depth. Every other layout
                ' moves both. For example, P1 = (0, 0.15), S = 0.5 and Z = 200 give (0, 100.15)
                ' for a single wheel and (100, 100.15) otherwise.
                If frmMain.cmbAxleType.Text = "Single" And frmMain.cmbTireType.Text = "Single" Then
                    LESA.XP(LESA.NXY) = P1(1)
                    LESA.YP(LESA.NXY) = P1(2) + S * LESA.Z(LESA.NXY)
                Else
                    LESA.XP(LESA.NXY) = P1(1) + S * LESA.Z(LESA.NXY)
                    LESA.YP(LESA.NXY) = P1(2) + S * LESA.Z(LESA.NXY)
                End If
                ' pointLayer maps an evaluation point to its layer. Each flagged layer gets one
                ' point at its own depth, and NZ = NXY, so stress (J, J) is point J at depth J.
                pointLayer(LESA.NXY) = J
            End If
        Next J
        ' Setting NZ equal to NXY makes linearAnalysis evaluate every point at every depth. The
        ' loop below reads only the diagonal entry (J, J).
        LESA.NZ = LESA.NXY
        ''--------------------------------------------------------------------------'


        ''--------------------------------------------------------------------------'
        'Nonlinear Iteration Starts Here.................
        iterationNumber = 1
        ' The log file sits beside the executable. It is recreated on each run because FileOpen
        ' uses OpenMode.Output.
        FileNamePath = Application.StartupPath & "/NonlinearModulus.txt"
        ' Each pass analyses the structure with the current moduli, then updates the modulus of
        ' every flagged layer. GoTo 110 jumps to Loop to start another pass, and Exit Do ends the
        ' iteration.
        Do

            ' The stresses read afterwards from Zstress, Xstress, Ystress and the three shear
            ' arrays on LESA come from this call. LESA.E must therefore hold the current moduli
            ' before it runs.
            LESA.linearAnalysis(LESA.RegCode, LESA.NEL, LESA.NLD, LESA.NXY, LESA.NZ, LESA.E, LESA.V, LESA.TH, LESA.PRES, LESA.RADIUS, LESA.XL, LESA.YL, LESA.XP, LESA.YP, LESA.Z, LESA.UNIT)

            frmMain.TSSLabel.Text = "Nonlinear iteration:" & iterationNumber
            Application.DoEvents()
            For J = 1 To LESA.NXY
                ' The modulus this pass was analysed with is saved before LESA.E is overwritten.
                ' Both the relaxation step and the convergence test compare against it.
                eleModulus(iterationNumber, pointLayer(J)) = LESA.E(pointLayer(J))
                ' Geostatic stress is subtracted here, so after the sign flip below it adds to
                ' compression. Horizontal overburden is the vertical overburden times k0Param.
                O1 = LESA.Zstress(J, J) - SigmaZ1(J)
                O2 = LESA.Xstress(J, J) - SigmaZ1(J) * k0Param(pointLayer(J))
                Sigma3 = LESA.Ystress(J, J) - SigmaZ1(J) * k0Param(pointLayer(J))
                ' The geostatic components are kept only for the log. They do not feed back into
                ' the analysis.
                SigmaZg(iterationNumber, pointLayer(J)) = SigmaZ1(J)
                SigmaXg(iterationNumber, pointLayer(J)) = SigmaZ1(J) * k0Param(pointLayer(J))
                SigmaYg(iterationNumber, pointLayer(J)) = SigmaZ1(J) * k0Param(pointLayer(J))
                ' After the sign flip compression is positive. stress1 is the X normal stress,
                ' stress2 the Y normal stress and stress3 the vertical one, unless the
                ' principal-stress branch below replaces them.
                stress1 = -O2
                stress2 = -Sigma3
                stress3 = -O1

                ' With every shear component zero the axial stresses already are principal
                ' stresses, so the cubic is skipped. The cubic is also skipped when chbPriStress
                ' is unchecked.
                If LESA.XYstress(J, J) = 0 And LESA.XZstress(J, J) = 0 And LESA.YZstress(J, J) = 0 Then
                Else
                    If frmMain.chbPriStress.Checked = True Then
                        t1 = -O1
                        t2 = -O2
                        t3 = -Sigma3
                        txy = -LESA.XYstress(J, J)
                        txz = -LESA.XZstress(J, J)
                        tyz = -LESA.YZstress(J, J)

                        ' Invariants of the stress tensor: C1 is the first (sum of normals),
                        ' C2 the second and C3 the third. The three principal stresses are
                        ' the roots of the cubic these define, solved below by the trigonometric
                        ' method.
                        C1 = t2 + t3 + t1
                        C2 = t2 * t3 + t3 * t1 + t2 * t1 - txy ^ 2 - txz ^ 2 - tyz ^ 2
                        C3 = t2 * t3 * t1 - t2 * tyz ^ 2 - t3 * txz ^ 2 - t1 * txy ^ 2 + 2 * txy * tyz * txz

                        ' NR and T are the coefficients of the depressed cubic. Because at least
                        ' one shear term is nonzero on this path, C1² − 3·C2 is positive, so NR is
                        ' negative and Sqrt(−NR) is real.
                        NR = (3 * C2 - C1 ^ 2) / 9
                        T = (2 * C1 ^ 3 - 9 * C1 * C2 + 27 * C3) / 54

                        theta = Math.Acos(T / Math.Sqrt(-NR ^ 3))

                        ' For theta in [0, π] the first cosine lies in [0.5, 1], the second in
                        ' [−1, −0.5] and the third in [−0.5, 0.5]. So stress3 becomes the largest
                        ' principal stress, stress1 the middle one and stress2 the smallest.
                        ' 3.14159 stands in for π.
                        stress3 = 2 * Math.Sqrt(-NR) * Math.Cos(theta / 3) + C1 / 3
                        stress2 = 2 * Math.Sqrt(-NR) * Math.Cos((theta + 2 * 3.14159) / 3) + C1 / 3
                        stress1 = 2 * Math.Sqrt(-NR) * Math.Cos((theta + 4 * 3.14159) / 3) + C1 / 3
                    End If
                End If


                ' Stress modification by Numbernonlinear. 1 clips tension to zero. 2 leaves the
                ' stresses as they are. 3 replaces tensile horizontals and then takes magnitudes.
                Select Case Numbernonlinear
                    Case 1
                        ' Method 1 sets any tensile, now negative, component to zero and leaves
                        ' compressive ones unchanged.
                        If stress1 < 0 Then stress1 = 0
                        If stress2 < 0 Then stress2 = 0
                        If stress3 < 0 Then stress3 = 0
                    Case 2
                        ' Method 2 leaves the stresses as computed. Its only effect comes later,
                        ' through the lower bound on the modulus.
                        stress1 = stress1
                        stress2 = stress2
                        stress3 = stress3
                    Case 3
                        ' phi is an angle in degrees here. tan²(45° − φ/2) scales stress3 to
                        ' replace a tensile horizontal stress.
                        If stress2 < 0 Then stress2 = stress3 * (Math.Tan(0.7853975 - phi(pointLayer(J)) * 0.017453278 / 2)) ^ 2
                        ' For example, phi 30 gives tan²(30°) ≈ 0.333, so a stress3 of 9 turns a
                        ' tensile stress1 into 3. The constants approximate π/4 and π/180.
                        If stress1 < 0 Then stress1 = stress3 * (Math.Tan(0.7853975 - phi(pointLayer(J)) * 0.017453278 / 2)) ^ 2
                        ' The magnitudes are taken after the replacement, so all three stresses
                        ' are non-negative and magnitude order equals value order for the helper
                        ' functions.
                        stress1 = Math.Abs(stress1)
                        stress2 = Math.Abs(stress2)
                        stress3 = Math.Abs(stress3)
                End Select


                ' The stresses stored for the log are the modified ones, after the Select Case
                ' above.
                SigmaZ(iterationNumber, pointLayer(J)) = stress3
                SigmaX(iterationNumber, pointLayer(J)) = stress1
                SigmaY(iterationNumber, pointLayer(J)) = stress2
                If modelType(pointLayer(J)) = 1 Then
                    ' K-θ: E = k1Param·(θ/Ppc)^k2Param. Unlike the other models, it has no Ppc
                    ' multiplier.
                    MaxEpre = stress1 + stress2 + stress3
                    ' For example, k1Param 5000, k2Param 0.5, a stress sum of 400 and Ppc 100 give
                    ' 5000·4^0.5 = 10000.
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * (MaxEpre / Ppc) ^ k2Param(pointLayer(J))
                End If

                ' EE is the largest-magnitude stress minus the mean of the other two. For example,
                ' stresses 300, 100 and 50 give 300 − 0.5·(50 + 100) = 225.
                If modelType(pointLayer(J)) = 2 Then
                    MaxEpre = stress1 + stress2 + stress3
                    '*******************************************
                    EE = CDbl(Math.Abs(maxstress(stress1, stress2, stress3) - 0.5 * (minstress(stress1, stress2, stress3) + Intstress(stress1, stress2, stress3))))
                    '****************************************
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * Ppc * (MaxEpre / Ppc) ^ k2Param(pointLayer(J)) * (EE / Ppc) ^ k3Param(pointLayer(J))
                End If

                If modelType(pointLayer(J)) = 3 Then
                    MaxEpre = stress1 + stress2 + stress3
                    ' For example, stresses 300, 100 and 50 give differences 200, 200 and 50, so
                    ' octShearStress = √85000 / 3 ≈ 97.2.
                    octShearStress = Math.Sqrt((stress1 - stress2) ^ 2 + (stress1 - stress3) ^ 2 + (stress2 - stress3) ^ 2) / 3
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * Ppc * (MaxEpre / Ppc) ^ k2Param(pointLayer(J)) * (octShearStress / Ppc) ^ k3Param(pointLayer(J))
                End If

                If modelType(pointLayer(J)) = 4 Then
                    MaxEpre = stress1 + stress2 + stress3
                    octShearStress = Math.Sqrt((stress1 - stress2) ^ 2 + (stress1 - stress3) ^ 2 + (stress2 - stress3) ^ 2) / 3
                    ' Adding 1 keeps the shear factor at 1 when octShearStress is 0. The other
                    ' models would give 0, or infinity for a negative k3Param.
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * Ppc * (MaxEpre / Ppc) ^ k2Param(pointLayer(J)) * (octShearStress / Ppc + 1) ^ k3Param(pointLayer(J))
                End If

                ' Only the deviator EE is used, not the stress sum. At EE equal to k2Param both
                ' branches give exactly k1Param, so the modulus is continuous at the breakpoint.
                If modelType(pointLayer(J)) = 5 Then
                    '****************************************
                    EE = CDbl(Math.Abs(maxstress(stress1, stress2, stress3) - 0.5 * (minstress(stress1, stress2, stress3) + Intstress(stress1, stress2, stress3))))
                    '****************************************
                    If EE <= k2Param(pointLayer(J)) Then LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) + k3Param(pointLayer(J)) * (k2Param(pointLayer(J)) - EE)
                    ' Bilinear: k2Param is the breakpoint deviator, k3Param the slope below it and
                    ' k4Param the slope above it. For example, k1Param 100, k2Param 6, k3Param 1000
                    ' and EE 4 give 100 + 1000·2 = 2100.
                    If EE > k2Param(pointLayer(J)) Then LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) - k4Param(pointLayer(J)) * (EE - k2Param(pointLayer(J)))
                End If

                If modelType(pointLayer(J)) = 6 Then
                    ' Exit Sub leaves the run partly done: no log is written, the status label
                    ' keeps its iteration text, and grid moduli already updated in this pass stay
                    ' changed.
                    If Not Numbernonlinear = 3 Then
                        MsgBox("NCHRP 1-28 nonlinear model must be implemented using 3rd method of stress modification. Change stress modification to 3 for this nonlinear method.", MsgBoxStyle.Exclamation, "NonPAS")
                        Exit Sub
                    End If
                    ' Here MaxEpre is the mean of the two smaller-magnitude stresses, not the
                    ' stress sum. For stresses 300, 100 and 50 it is 75, and EE is 225.
                    MaxEpre = 0.5 * (minstress(stress1, stress2, stress3) + Intstress(stress1, stress2, stress3))
                    '****************************************
                    EE = CDbl(Math.Abs(maxstress(stress1, stress2, stress3) - MaxEpre))
                    '****************************************
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * Ppc * (MaxEpre / Ppc) ^ k2Param(pointLayer(J)) * (EE / Ppc) ^ k3Param(pointLayer(J))
                End If

                If modelType(pointLayer(J)) = 7 Then
                    If Not Numbernonlinear = 3 Then
                        MsgBox("Semi-log nonlinear model must be implemented using 3rd method of stress modification. Change stress modification to 3 for this nonlinear method.", MsgBoxStyle.Exclamation, "NonPAS")
                        Exit Sub
                    End If
                    MaxEpre = 0.5 * (minstress(stress1, stress2, stress3) + Intstress(stress1, stress2, stress3))
                    '****************************************
                    EE = CDbl(Math.Abs(maxstress(stress1, stress2, stress3) - MaxEpre))
                    '****************************************
                    LESA.E(pointLayer(J)) = k1Param(pointLayer(J)) * Ppc * k2Param(pointLayer(J)) ^ (MaxEpre / Ppc) * k3Param(pointLayer(J)) ^ (EE / Ppc)
                End If

                ' In method 2 the same phi column also acts as the lower bound for the modulus,
                ' and it replaces a NaN result.
                If Numbernonlinear = 2 And (LESA.E(pointLayer(J)) < phi(pointLayer(J)) Or Double.IsNaN(LESA.E(pointLayer(J)))) = True Then
                    LESA.E(pointLayer(J)) = phi(pointLayer(J))
                End If

                ' The new modulus is moved only part of the way from the saved value, scaled by
                ' txtRF. For example, an old modulus of 200, a computed 300 and RF 0.5 give 250.
                ' RF 1 takes the computed value and RF 0 keeps the old one.
                LESA.E(pointLayer(J)) = eleModulus(iterationNumber, pointLayer(J)) + (LESA.E(pointLayer(J)) - eleModulus(iterationNumber, pointLayer(J))) * CDbl(frmMain.txtRF.Value)
                ' Grid rows are 0-based, so layer pointLayer sits in row pointLayer − 1. The grid
                ' shows the relaxed modulus after each pass.
                frmMain.dgvLayers.Rows(pointLayer(J) - 1).Cells(1).Value = Format(CSng(LESA.E(pointLayer(J))), "0.0")
            Next J
            ' iterationNumber starts at 1 and the exit test runs after each analysis, so up to
            ' udMNOI + 1 analyses are run. eleModulus, SigmaZg and the other history arrays hold
            ' indices up to 100 and 200, so iterationNumber must stay within them.
            If iterationNumber > CInt(frmMain.udMNOI.Text) Then
                Exit Do
            Else

                For J = 1 To LESA.NXY
                    ' The relaxed modulus is compared with the one this pass started from,
                    ' relative to the relaxed value. For example, 250 against 200 with udTFNA 0.05
                    ' gives 50 > 12.5, so another pass runs. A single point over tolerance is
                    ' enough, and the counter is raised before jumping so the next pass writes a
                    ' fresh history row.
                    If Math.Abs(LESA.E(pointLayer(J)) - eleModulus(iterationNumber, pointLayer(J))) > CDbl(frmMain.udTFNA.Text) * LESA.E(pointLayer(J)) Then
                        iterationNumber = iterationNumber + 1
                        GoTo 110
                    End If
                Next J
                ' Every point is within tolerance. The counter is not raised here, so
                ' iterationNumber equals the number of passes analysed.
                Exit Do
            End If
110:    Loop
        ' File number 1 is used for the whole log and is closed only after the final-moduli
        ' section.
        FileOpen(1, FileNamePath, OpenMode.Output)
        For J = 1 To LESA.NEL
            ' Only layers whose checkbox is set are logged. eleModulus holds the modulus that each
            ' pass started from.
            If isNonlinear(J) <> -1 Then
            Else
                PrintLine(1, "---------------------------------------------------------------------------------------")
                PrintLine(1, "Layer No.:" & J)
                PrintLine(1, "---------------------------------------------------------------------------------------")
                ' One block per pass, from the history rows 1 to iterationNumber filled in the
                ' loop.
                For kloop = 1 To iterationNumber
                    PrintLine(1, "Modulus For interation " & kloop & ": " & Format(eleModulus(kloop, J), "0.0"))
                    PrintLine(1, "")
                    PrintLine(1, "Geostatic stress in Z direction: " & Format(SigmaZg(kloop, J), "0.0000"))
                    PrintLine(1, "Geostatic stress in X direction: " & Format(SigmaXg(kloop, J), "0.0000"))
                    PrintLine(1, "Geostatic stress in Y direction: " & Format(SigmaYg(kloop, J), "0.0000"))
                    PrintLine(1, "Modified stress in Z direction including geostatic stress: " & Format(SigmaZ(kloop, J), "0.0000"))
                    PrintLine(1, "Modified stress in X direction including geostatic stress: " & Format(SigmaX(kloop, J), "0.0000"))
                    PrintLine(1, "Modified stress in Y direction including geostatic stress: " & Format(SigmaY(kloop, J), "0.0000"))
                Next kloop
                ' LESA.E(J) is the relaxed value after the last pass. The design analysis below
                ' runs with these moduli.
                PrintLine(1, "Final Modulus For layer " & J & ": " & Format(LESA.E(J), "0.0"))
            End If
        Next J
        PrintLine(1, "---------------------------------------------------------------------------------------")
        PrintLine(1, "Final Moduli")
        PrintLine(1, "---------------------------------------------------------------------------------------")
        For J = 1 To LESA.NEL
            If isNonlinear(J) = -1 Then
                PrintLine(1, "Convergenced Modulus For layer " & J & ": " & Format(LESA.E(J), "0.0"))
            End If
        Next J
        FileClose(1)
        ' The same file just written is reloaded as plain text, so RTB shows exactly what was
        ' logged.
        frmMain.RTB.LoadFile(FileNamePath, RichTextBoxStreamType.PlainText)
        ' Loads the saved Data file onto the Rich Text Box
        '--------------------------------------------------------------------------'



        '--------------------------------------------------------------------------'
        'Read the Control Points:'
        LESA.NXY = frmMain.dgvDXY.RowCount()
        ' The evaluation points used by the nonlinear passes are replaced here. XP and YP now come
        ' from dgvDXY, one control point per row, and NXY becomes that row count.
        For J = 0 To LESA.NXY - 1
            LESA.XP(J + 1) = CDbl(frmMain.dgvDXY.Rows(J).Cells(1).Value)
            LESA.YP(J + 1) = CDbl(frmMain.dgvDXY.Rows(J).Cells(2).Value)
        Next J
        ' One depth per design-model row, so design row J2 later maps to Z(J2) and grid row J2 −
        ' 1.
        LESA.NZ = frmMain.dgvDModel.RowCount()
        S2 = 0
        ' layerTop holds each layer's top depth and layerBottom its bottom depth. For example,
        ' thicknesses 100 and 150 give layer 2 a top of 100 and a bottom of 250. The arrays stop at
        ' index 12.
        Dim layerTop(12) As Double
        Dim layerBottom(12) As Double
        For J = 1 To LESA.NEL
            layerTop(J) = S2
            layerBottom(J) = LESA.TH(J) + S2
            S2 = S2 + LESA.TH(J)
        Next J

        ' Tensile-strain criteria are placed 0.01 above the bottom of the named layer, and rutting
        ' and crushing 0.01 below its top, so the point falls inside that layer rather than on an
        ' interface. A row whose criterion matches none of the six names leaves its Z entry as it
        ' was.
        For J = 0 To LESA.NZ - 1
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "HMA Fatigue" Then
                ' Cell 1 holds the 1-based layer number, which indexes layerTop and layerBottom
                ' directly.
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerBottom(l) - 0.01
            End If
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "Rutting" Then
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerTop(l) + 0.01
            End If
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "CM Fatigue (Austroad)" Then
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerBottom(l) - 0.01
            End If
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "CM Fatigue (SAPEM)" Then
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerBottom(l) - 0.01
            End If
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "Crush Initiation" Then
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerTop(l) + 0.01
            End If
            If frmMain.dgvDModel.Rows(J).Cells(2).Value = "Advanced Crushing" Then
                l = frmMain.dgvDModel.Rows(J).Cells(1).Value
                LESA.Z(J + 1) = layerTop(l) + 0.01
            End If
        Next J
        '--------------------------------------------------------------------------'



        'Now Linear Analysis Starts Here.................
        LESA.linearAnalysis(LESA.RegCode, LESA.NEL, LESA.NLD, LESA.NXY, LESA.NZ, LESA.E, LESA.V, LESA.TH, LESA.PRES, LESA.RADIUS, LESA.XL, LESA.YL, LESA.XP, LESA.YP, LESA.Z, LESA.UNIT)
        ' The status shows one more than the pass count, so the design analysis is reported as the
        ' next iteration.
        frmMain.TSSLabel.Text = "Nonlinear iteration:" & iterationNumber + 1
        Application.DoEvents()

        ' dgvResults is only sized here, to one row per control point and depth pair. This sub
        ' writes no values into it.
        frmMain.dgvResults.RowCount = LESA.NXY * LESA.NZ
        frmMain.dgvDesignResults.RowCount = LESA.NZ
        ' For each design depth J2, every control point J is scanned for the critical response
        ' before the transfer function is applied.
        For J2 = 1 To LESA.NZ
            ' Nothing sets these Doubles to 0. MaxEpri therefore ends as the most negative −HPTS
            ' found, or 0 if none is negative, and the vertical maxima end as the largest positive
            ' value, or 0 if none is positive.
            MaxEpri = Nothing
            MaxvertStrain = Nothing
            MaxvertStress = Nothing
            MaxXstrain = Nothing

            For J = 1 To LESA.NXY
                If MaxEpri > -LESA.HPTS(J, J2) Then MaxEpri = -LESA.HPTS(J, J2)
                If MaxvertStress < -LESA.Zstress(J, J2) Then MaxvertStress = -LESA.Zstress(J, J2)
                If MaxvertStrain < -LESA.Zstrain(J, J2) Then MaxvertStrain = -LESA.Zstrain(J, J2)
                If MaxXstrain > -LESA.Prin3SStress(J, J2) Then MaxXstrain = -LESA.Prin3SStress(J, J2)

            Next J
            If MaxEpri > 0 Then MaxEpri = 0.000001
            If MaxXstrain > 0 Then MaxXstrain = 0.000001
            If MaxvertStress < 0 Then MaxvertStress = 0.000001
            If MaxvertStrain < 0 Then MaxvertStrain = 0.000001



            'Main Design Here...................'
            'Read Fatigue Cracking........
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "HMA Fatigue" Then
                ' The result columns are: criterion, layer, response name, response value, the
                ' three coefficients copied from model cells 3 to 5, the transfer-function result
                ' in column 7, and txtLoadR divided by that result in column 8.
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Hor. Prin. Tens. Strain"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxEpri, "0.00000000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                O2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                Sigma3 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value
                '*********************************************
                EE = O1 * (MaxEpri * -1) ^ (-O2) * (LESA.E(l)) ^ (-Sigma3)
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                ' Val returns 0 for non-numeric text rather than throwing. A blank txtLoadR
                ' therefore gives a ratio of 0.
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If

            'Read CM Fatigue Cracking........
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "CM Fatigue (Austroad)" Then
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Hor. Prin. Tens. Strain"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxEpri, "0.00000000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                O2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                Sigma3 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value
                '*********************************************
                EE = (-O1 / MaxEpri) ^ O2
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If

            'Read CM Fatigue Cracking(SAPEM)........
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "CM Fatigue (SAPEM)" Then
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Hor. Prin. Tens. Strain"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxEpri, "0.00000000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                ' VB names ignore case, so T1 and T2 are the same variables as t1 and t2 used
                ' earlier for stresses. Here they hold the two model coefficients.
                T1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                T2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value
                '*********************************************
                EE = O1 * 10 ^ (T1 * (1 + 1000000 * MaxEpri / T2))
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If

            'Read Rutting...........
            '....................................................
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "Rutting" Then
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Vertical Strain"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxvertStrain, "0.00000000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                O2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                '********************************************
                EE = O1 * (MaxvertStrain) ^ (-O2)
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If

            'Read Crushing..........
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "Crush Initiation" Then
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Vertical Stress"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxvertStress, "0.000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                O2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                Sigma3 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value
                '********************************************
                NR = MaxvertStress / Sigma3
                EE = 10 ^ (O1 * (1 - NR / O2))
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If

            'Read Advanced Crushing..........
            If frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value = "Advanced Crushing" Then
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(0).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(2).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(1).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(2).Value = "Vertical Stress"
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(3).Value = Format(MaxvertStress, "0.000")
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(3).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(4).Value
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value = frmMain.dgvDModel.Rows(J2 - 1).Cells(5).Value
                l = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(1).Value
                O1 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(4).Value
                O2 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(5).Value
                Sigma3 = frmMain.dgvDesignResults.Rows(J2 - 1).Cells(6).Value
                '********************************************
                NR = MaxvertStress / Sigma3
                ' The formula is the same as for crush initiation. Only the coefficients taken
                ' from this row's cells differ.
                EE = 10 ^ (O1 * (1 - NR / O2))
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(7).Value = EE
                frmMain.dgvDesignResults.Rows(J2 - 1).Cells(8).Value = Format(Val(frmMain.txtLoadR.Text) / (EE), "0.00")
            End If
        Next J2

        ' This status is reached only when no model check above ended the run early.
        frmMain.TSSLabel.Text = "Design is Complete..."
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Returns the argument with the smallest magnitude, keeping its sign. Ties go to the later
    ''' argument because of &lt;=. For example, (−5, 3, 4) gives 3. The Object return type makes
    ''' callers' arithmetic late-bound.
    ''' </summary>
    Private Function minstress(ByVal stress1 As Double, ByVal stress2 As Double, ByVal stress3 As Double) As Object
        minstress = stress1
        If Math.Abs(stress2) <= Math.Abs(minstress) Then minstress = stress2
        If Math.Abs(stress3) <= Math.Abs(minstress) Then minstress = stress3

    End Function
    ''' <summary>
    ''' Returns the argument with the largest magnitude, keeping its sign, with ties going to the
    ''' later argument. For example, (−5, 3, 4) gives −5.
    ''' </summary>
    Private Function maxstress(ByVal stress1 As Double, ByVal stress2 As Double, ByVal stress3 As Double) As Object
        maxstress = stress1
        If Math.Abs(stress2) >= Math.Abs(maxstress) Then maxstress = stress2
        If Math.Abs(stress3) >= Math.Abs(maxstress) Then maxstress = stress3

    End Function

    ''' <summary>
    ''' Returns the argument whose magnitude lies between the other two. stress3 overrides stress2
    ''' when both qualify. For example, (−5, 3, 4) gives 4, and with equal magnitudes such as (5, 3,
    ''' 3) it returns the same value minstress does, so the mean of the two is still 3.
    ''' </summary>
    Private Function Intstress(ByVal stress1 As Double, ByVal stress2 As Double, ByVal stress3 As Double) As Object

        Intstress = stress1
        If (Math.Abs(stress2) >= Math.Abs(stress1) And Math.Abs(stress2) <= Math.Abs(stress3)) Or (Math.Abs(stress2) >= Math.Abs(stress3) And Math.Abs(stress2) <= Math.Abs(stress1)) Then Intstress = stress2
        If (Math.Abs(stress3) >= Math.Abs(stress1) And Math.Abs(stress3) <= Math.Abs(stress2)) Or (Math.Abs(stress3) >= Math.Abs(stress2) And Math.Abs(stress3) <= Math.Abs(stress1)) Then Intstress = stress3
    End Function
End Module
