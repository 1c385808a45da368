''' <summary>
''' Computes stresses, strains and displacements in a stack of elastic layers over either a
''' half-space or a rigid base, under several equal circular surface loads, and exposes the results
''' per evaluation point and depth through read-only COM-visible properties. linearAnalysis
''' validates the input, sizes the result arrays and then drives the private routines in a fixed
''' order. ELSA1 builds the integration points. ELSAI derives layer depths, switches and the sorted
''' load-to-point distances. ELSA2 or ELSA2A, then ELSA3, ELSA3A and ELSA4, solve per-layer
''' coefficients at every integration point. ELSA8 and ELSA9 integrate and store axisymmetric
''' results for each distance and depth, and ELSA11 superposes the loads in x, y and z and derives
''' principal values. All routines share state through class fields (the KSW switches, CDAB, ANS,
''' ASS), and each run overwrites them, so one instance serves one run at a time.
''' </summary>
<ComClass(ClassLESA.ClassId, ClassLESA.InterfaceId, ClassLESA.EventsId)>
Public Class ClassLESA
    Public Const ClassId As String = "d52987a0-f7df-49e9-8d8f-6f4543009b7c"
    Public Const InterfaceId As String = "069179ec-9de2-4ce5-a174-c5616e07728e"
    Public Const EventsId As String = "c4e37865-c15b-4759-97f6-9f5374c5463c"

    Public RegCode As String
    ''' <summary>
    ''' The private routines read NEL, NLD, NXY and NZ from these fields rather than from the
    ''' same-named parameters of linearAnalysis, which shadow them inside that method; ELSAI lowers
    ''' the NZ field when depths lie below a rigid base.
    ''' </summary>
    Public NEL As Integer
    Public NLD As Integer
    Public NXY As Integer
    Public NZ As Integer
    ''' <summary>
    ''' Inputs are 1-based. These sizes are not the working limits: validation caps NXY and NZ at
    ''' 20, as the internal arrays do, loads at 10 and layers at 12.
    ''' </summary>
    Public XL(10) As Double
    Public YL(10) As Double
    ''' <summary>
    ''' ELSAI multiplies RL by this field to form RLP, the scale factor ELSA9 applies to every
    ''' stored stress and displacement.
    ''' </summary>
    Public PRES As Double
    Public RADIUS As Double
    ''' <summary>
    ''' ELSAI and ELSA11 both read point and load coordinates from these fields in the same
    ''' point-major order, which keeps the IXR index map valid between the two.
    ''' </summary>
    Public XP(40) As Double
    Public YP(40) As Double
    ''' <summary>
    ''' ELSAI compares these depths with the rigid-base depth and counts those lying beyond it off
    ''' the end of the list, so only ascending depths lose exactly the points under the base.
    ''' </summary>
    Public Z(40) As Double
    ''' <summary>
    ''' E and V are read from these fields by ELSA2, ELSA2A, ELSA8, ELSA9, ELSA11 and ELSAI; TH
    ''' reaches ELSAI as the linearAnalysis parameter instead.
    ''' </summary>
    Public E(20) As Double
    Public V(20) As Double
    Public TH(20) As Double
    ''' <summary>
    ''' ELSA11 copies results into the m arrays only when this field is "SI" or "Imperical"; any
    ''' other value leaves them at the zeros ReDim gave them.
    ''' </summary>
    Public UNIT As String

    Dim TITLE As String
    Dim CI As String
    ''' <summary>
    ''' DI(k) is the depth of the bottom of layer k, the running sum of thicknesses; with a rigid
    ''' base DI(NI) is the base depth.
    ''' </summary>
    Dim DI(20) As Double
    ''' <summary>
    ''' Distances from every evaluation point to every load centre, sorted ascending by ELSAI;
    ''' NXY·NLD entries, at most 200 at the validated limits.
    ''' </summary>
    Dim R(500) As Double
    ''' <summary>
    ''' Sums of doubled layer thicknesses over every subset of layers, 2^NEL entries, used by ELSA3A
    ''' as exponents that are multiplied by the transform variable m.
    ''' </summary>
    Dim EX(20000) As Double
    ''' <summary>
    ''' CDAB(layer, 4p−3 … 4p) hold the four coefficients of a layer for Gauss point p, so 46
    ''' intervals × 4 points × 4 coefficients give the 736 columns. ELSA8 multiplies the first two
    ''' by decaying exponentials exp(−mz) and the last two by growing ones exp(+mz).
    ''' </summary>
    Dim CDAB(20, 736) As Double
    ''' <summary>
    ''' Per-Gauss-point values from ELSA12: AJ1 at argument m·RL, RJ0 and RJ1 at m·WR; each is
    ''' refreshed whenever WRL or WR changes.
    ''' </summary>
    Dim AJ1(184) As Double
    Dim RJ1(184) As Double
    Dim RJ0(184) As Double
    Dim VSE As Double
    Dim SSE As Double
    Dim RDP As Double
    Dim VDP As Double
    Dim RSE As Double
    Dim TSE As Double
    Dim ST1 As Double
    Dim ST2 As Double
    Dim ST3 As Double
    Dim ST4 As Double
    Dim WR As Double
    Dim WZ As Double
    Dim WRL As Double
    Dim FORR As Double
    Dim RL As Double
    Dim RLP As Double
    Dim TST1 As Double
    Dim TST2 As Double
    Dim TST3 As Double
    Dim TST4 As Double
    Dim NSYM As Integer
    Dim NSY As Integer
    ''' <summary>
    ''' NLSW is 3 for one layer, 2 for two layers and 1 for three or more; it selects ELSA2A or
    ''' ELSA2 and how a depth's layer is found.
    ''' </summary>
    Dim NLSW As Integer
    Dim NBZ As Integer
    Dim NGQP As Integer
    Dim NX As Integer
    Dim NEX As Integer
    Dim NR As Integer
    ''' <summary>
    ''' NRC and NZC index the current sorted distance and depth; ELSA9 files results under them in
    ''' ANS.
    ''' </summary>
    Dim NRC As Integer
    Dim NZC As Integer
    Dim MSW As Long
    ''' <summary>
    ''' NEI counts the interfaces between layers (NEL − 1); NI counts the layers with a finite
    ''' bottom, NEL − 1 over a half-space and NEL over a rigid base.
    ''' </summary>
    Dim NEI As Long
    Dim NI As Long
    Dim NBLL As Long
    Dim LAY As Long
    ''' <summary>
    ''' NTEST and NTSI size the convergence window ELSA8 uses, chosen in linearAnalysis from the
    ''' ratio of WR to RL.
    ''' </summary>
    Dim NTEST As Long
    Dim NTSI As Integer
    Dim ITS As Integer
    Dim IND As Integer
    Dim NAB As Integer
    Dim NBZC As Integer
    ''' <summary>
    ''' KSW1 is 1 over a half-space and 2 over a rigid base; KSW2 picks the base relation ("FF" 1,
    ''' "NF" 2); KSW3 is 2 for a distance near 0; KSW4 is 2 at depth 0; KSW5 and KSW6 stop growing
    ''' terms and flag the exponent cutoff inside ELSA8.
    ''' </summary>
    Dim KSW1 As Integer
    Dim KSW2 As Integer
    Dim KSW3 As Integer
    Dim KSW4 As Integer
    Dim KSW5 As Integer
    Dim KSW6 As Integer
    Dim KSW7 As Integer
    Dim KSW8 As Integer
    Dim KSW9 As Integer
    ''' <summary>
    ''' ASS(group, component, point) holds one depth's results before they are copied: group 1
    ''' normal stresses, 2 shear stresses, 3 principal, 4 principal shear, 5 displacements, 6 to 9
    ''' the matching strains, 10 maximum shear and octahedral values.
    ''' </summary>
    Dim ASS(20, 3, 20) As Double
    ''' <summary>
    ''' ANS(quantity, sorted distance, depth) holds the six axisymmetric results from ELSA9 in the
    ''' order ELSA11 rotates them: radial, tangential and vertical stress, vertical-radial shear,
    ''' radial and vertical displacement.
    ''' </summary>
    Dim ANS(6, 300, 20) As Double
    ''' <summary>
    ''' IXR(k) maps pair k = (point − 1)·NLD + load to that pair's index in the sorted R.
    ''' </summary>
    Dim IXR(200) As Integer
    ''' <summary>
    ''' The layer each depth lies in, kept for ELSA11, which needs that layer's E and ν after every
    ''' distance has been processed.
    ''' </summary>
    Dim LAYZ(20) As Integer
    ''' <summary>
    ''' Four 2×2 matrices per interface, rows 4i−3 to 4i: the maps onto the upper layer's (A,B) from
    ''' the lower layer's (A,B) and from its (C,D), then onto the upper (C,D) from the lower (A,B)
    ''' and (C,D), in the order ELSA4 applies them.
    ''' </summary>
    Dim EI(80, 2, 2) As Double
    ''' <summary>
    ''' Surface condition matrices s(row, ·, column): column 1 depends on m and is set by ELSA3,
    ''' column 2 is constant and is set by ELSA2.
    ''' </summary>
    Dim s(2, 2, 2) As Double
    ''' <summary>
    ''' The m-independent coefficients of each interface, which ELSA3 combines with m and 1/m to
    ''' fill EI.
    ''' </summary>
    Dim SV(20, 9) As Double
    ''' <summary>
    ''' The 2×2 system ELSA3A assembles for the current m and ELSA4 solves for the bottom layer's A
    ''' and B.
    ''' </summary>
    Dim SA(2, 2) As Double
    ''' <summary>
    ''' RB maps the last layer's (A,B) to its (C,D) before the exponential factor; BA holds the last
    ''' interface's rows NE+1 and NE+3 premultiplied by RB.
    ''' </summary>
    Dim RB(2, 2) As Double
    Dim BA(2, 2, 2) As Double
    Dim TB1 As Double
    Dim TB2 As Double
    Dim TB3 As Double
    Dim TB4 As Double
    Dim TB5 As Double
    ''' <summary>
    ''' NE is the first EI row of the last interface block; NEXD2 is half the number of exponent
    ''' terms; ISC holds the per-interface place values that ELSA3A uses to split a term index into
    ''' digits.
    ''' </summary>
    Dim NE As Integer
    Dim NEXD2 As Integer
    Dim NEIM1 As Integer
    Dim ISC(20) As Integer
    Dim COM2 As Double
    ''' <summary>
    ''' 184 integration points in ascending order, in units of m·WRL; dividing one by WRL gives the
    ''' transform variable m.
    ''' </summary>
    Dim GP(184) As Double
    Dim TIN As Double
    Dim TOUT As Double
    Dim PON As Double
    Dim EFLAG As Byte
    Dim SFLAG As Byte
    Private Const FIN As Byte = 4
    Private Const FOUT As Byte = 3
    ''' <summary>
    ''' Result arrays sized (NXY, NZ) by linearAnalysis, with index 0 unused; the properties read
    ''' them directly.
    ''' </summary>
    Dim mXstress(,) As Double
    Dim mYstress(,) As Double
    Dim mZstress(,) As Double
    Dim mXZStress(,) As Double
    Dim mYZStress(,) As Double
    Dim mXYStress(,) As Double
    Dim mZStrain(,) As Double
    Dim mYStrain(,) As Double
    Dim mXStrain(,) As Double
    Dim mXZStrain(,) As Double
    Dim mYZStrain(,) As Double
    Dim mXYStrain(,) As Double
    Dim mZDefl(,) As Double
    Dim mYDefl(,) As Double
    Dim mXDefl(,) As Double
    Dim mPrin1Stress(,) As Double
    Dim mPrin2Stress(,) As Double
    Dim mPrin3Stress(,) As Double
    Dim mPrin1SStress(,) As Double
    Dim mPrin2SStress(,) As Double
    Dim mPrin3SStress(,) As Double
    Dim mPrin1Strain(,) As Double
    Dim mPrin2Strain(,) As Double
    Dim mPrin3Strain(,) As Double
    Dim mPrin1SStrain(,) As Double
    Dim mPrin2SStrain(,) As Double
    Dim mPrin3SStrain(,) As Double
    Dim mMaxshearStress(,) As Double
    Dim mNormalOctaStress(,) As Double
    Dim mShearOctaStress(,) As Double
    Dim mHPTS(,) As Double
    ''' <summary>
    ''' Validates the input and then runs the whole analysis. Any rejected input shows a message box
    ''' and returns before the ReDims, so the result arrays keep the previous run's values, or stay
    ''' Nothing before the first run. The checks and ReDims act on the parameters, which shadow the
    ''' public fields of the same names. ELSAI and the routines after it read the fields, except TH,
    ''' which is passed to ELSAI. The depth loop here uses the parameters NZ, Z and NEL.
    ''' </summary>
    Public Sub linearAnalysis(ByVal RegCode As String, ByVal NEL As Byte, ByVal NLD As Byte, ByVal NXY As Byte, ByVal NZ As Byte, ByVal E() As Double, ByVal V() As Double, ByVal TH() As Double, ByVal PRES As Double, ByVal RADIUS As Double, ByVal XL() As Double, ByVal YL() As Double, ByVal XP() As Double, ByVal YP() As Double, ByVal Z() As Double, ByVal Unit As String)
        Dim i As Byte
        Dim FM As Double
        Dim Counter As Integer
        Dim K As Integer
        Dim J As Integer
        Dim M As Integer
        Dim NTS As Integer
        Dim PRELIM_CALC As Byte
        Dim AL As Double
        Dim X As Double
        ' Rejects any RegCode other than the one accepted string, and also stops when
        ' mdlTools.criticalvalue equals 0.01.
        If RegCode <> "A123-B345-C567-D789" Or mdlTools.criticalvalue = 0.01 Then
            MsgBox("Registry Key is not valid. To recieve a valid Regcode Contact support@vendor.example", MsgBoxStyle.Critical, "NonPAS Error")
            Exit Sub
        ElseIf NEL < 1 Or NEL > 12 Then
            MsgBox("Number of Elastic layers must be between 1-12.", MsgBoxStyle.Critical, "NonPAS Error")
            Exit Sub
        ElseIf NLD < 1 Or NLD > 10 Then
            MsgBox("Number of contact area must be between 1-6.", MsgBoxStyle.Critical, "NonPAS Error")
            Exit Sub
        ElseIf NXY > 20 Or NZ > 20 Then
            MsgBox("Number of XY and Z points must not exceed 20.", MsgBoxStyle.Critical, "NonPAS Error")
            Exit Sub
        Else
            Select Case Unit
                Case "SI"
                    ' The last layer's thickness is only checked for a negative value. In ELSAI it
                    ' selects the bottom condition: 0 for a half-space, positive for a rigid base.
                    For i = 1 To NEL
                        ' Layers are checked in turn, modulus, then Poisson's ratio, then
                        ' thickness, and the first failure ends the run.
                        If E(i) < 10 Or E(i) > 100000000000 Then
                            MsgBox("Elastic Modulus of layers must be a positive value between 100-10000000000 Mpa.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                            Exit Sub
                        ElseIf V(i) < 0.1 Or V(i) > 0.5 Then
                            MsgBox("Poisson's ratio of layers must be between a positive value than 0.1-0.5.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                            Exit Sub
                        ElseIf TH(i) < 0.1 Or TH(i) > 100000 Then
                            ' Example with NEL = 3: TH(3) = 0 or 200000 passes, while TH(2) = 0.05
                            ' fails.
                            If Not i = NEL Or TH(i) < 0 Then
                                MsgBox("Thickness of layers must be a positive value between 0.1-100000 mm.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                                Exit Sub
                            End If
                        End If
                    Next i
                    If PRES <= 0 Then
                        MsgBox("Tire pressure must be a positive value.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                        Exit Sub
                    ElseIf RADIUS < 1 Or RADIUS > 10000 Then
                        MsgBox("Radius of contact areas must be a positive value between 1-10000 mm.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                        Exit Sub
                    End If
                Case "Imperical"
                    For i = 1 To NEL
                        If E(i) < 10 Or E(i) > 1000000000 Then
                            MsgBox("Elastic Modulus of layers must be a positive value between 10-1000000000 psi.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                            Exit Sub
                        ElseIf V(i) < 0.1 Or V(i) > 0.5 Then
                            MsgBox("Poisson's ratio of layers must be between a positive value than 0.1-0.5.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                            Exit Sub
                        ElseIf TH(i) < 0.03 Or TH(i) > 3900 Then
                            If Not i = NEL Or TH(i) < 0 Then
                                MsgBox("Thickness of layers must be a positive value between 0.03-3900 inch.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                                Exit Sub
                            End If
                        End If
                    Next i
                    If PRES <= 0 Then
                        MsgBox("Tire pressure must be a positive value.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                        Exit Sub
                    ElseIf RADIUS < 0.03 Or RADIUS > 400 Then
                        MsgBox("Radius of contact areas must be a positive value between 0.03-400 inch.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                        Exit Sub
                    End If
                Case Else
                    MsgBox("System of units must be SI or Imperical.", MsgBoxStyle.Critical, "ClassNonLESA Error")
                    Exit Sub
            End Select
            ' ReDim Preserve allocates new arrays and assigns them only to these ByVal parameters,
            ' so the caller's arrays and the public fields keep their lengths; of these, only TH
            ' is used afterwards, by ELSAI.
            ReDim Preserve XL(NLD)
            ReDim Preserve YL(NLD)
            ReDim Preserve XP(NXY)
            ReDim Preserve YP(NXY)
            ReDim Preserve Z(NZ)
            ReDim Preserve E(NEL)
            ReDim Preserve V(NEL)
            ReDim Preserve TH(NEL)
            ' Fresh zero-filled result arrays for this run; entries ELSA11 never reaches, such as
            ' depths trimmed below a rigid base, remain 0.
            ReDim mXstress(NXY, NZ)
            ReDim mYstress(NXY, NZ)
            ReDim mZstress(NXY, NZ)
            ReDim mXZStress(NXY, NZ)
            ReDim mYZStress(NXY, NZ)
            ReDim mXYStress(NXY, NZ)
            ReDim mZStrain(NXY, NZ)
            ReDim mYStrain(NXY, NZ)
            ReDim mXStrain(NXY, NZ)
            ReDim mXZStrain(NXY, NZ)
            ReDim mYZStrain(NXY, NZ)
            ReDim mXYStrain(NXY, NZ)
            ReDim mZDefl(NXY, NZ)
            ReDim mYDefl(NXY, NZ)
            ReDim mXDefl(NXY, NZ)
            ReDim mPrin1Stress(NXY, NZ)
            ReDim mPrin2Stress(NXY, NZ)
            ReDim mPrin3Stress(NXY, NZ)
            ReDim mPrin1SStress(NXY, NZ)
            ReDim mPrin2SStress(NXY, NZ)
            ReDim mPrin3SStress(NXY, NZ)
            ReDim mPrin1Strain(NXY, NZ)
            ReDim mPrin2Strain(NXY, NZ)
            ReDim mPrin3Strain(NXY, NZ)
            ReDim mPrin1SStrain(NXY, NZ)
            ReDim mPrin2SStrain(NXY, NZ)
            ReDim mPrin3SStrain(NXY, NZ)
            ReDim mMaxshearStress(NXY, NZ)
            ReDim mNormalOctaStress(NXY, NZ)
            ReDim mShearOctaStress(NXY, NZ)
            ReDim mHPTS(NXY, NZ)
            PRELIM_CALC = 0
            TIN = 5
            TOUT = 6
            PON = 0
            CI = "FF"
            ' Load carried by one circular area, its area times the pressure.
            FORR = 3.14159 * RADIUS ^ 2 * PRES
            ' RL, the load radius, is the lower bound for WRL and scales the argument of AJ1.
            RL = RADIUS
            NTS = NXY * NZ
            SFLAG = 2
            ' NBZ intervals times NGQP points give the 184 integration points that size GP, AJ1,
            ' RJ0 and RJ1, and, times four coefficients, the 736 columns of CDAB; changing either
            ' constant requires those sizes and ELSA1's tables to match.
            NBZ = 46
            NGQP = 4
            ' Exponent cutoff: wherever m times a length exceeds 68, the routines take exp(−x) as
            ' zero instead of evaluating it, which also keeps the reciprocal exp(+x) in ELSA4
            ' within range.
            TST1 = 68
            ' Tolerance subtracted from each interval's vertical-stress contribution in ELSA8's
            ' convergence test.
            TST2 = 0.0001
            NSYM = 1
            NSY = 1
            ' ELSA1 fills GP once per run; ELSAI then fixes the depths, switches, sorted distances
            ' and the first WR and WRL that everything below reads.
            ELSA1()
            ELSAI(EFLAG, SFLAG, CI, TH, FORR, TITLE)
            ' One layer (NLSW 3) gets closed-form coefficients from ELSA2A; two or more layers go
            ' through ELSA2 and the per-point matrix chain at 6.
            Select Case NLSW
                Case 1 To 2
                    GoTo 5
                Case 3
            End Select
4:
            ' Single-layer coefficients for all Gauss points come from this one call, which is
            ' also the re-entry point after WRL grows.
            ELSA2A()
            GoTo 11
5:
            ' ELSA2 sets the m-independent interface terms once; later re-entries at 6 with a new
            ' WRL do not repeat it.
            ELSA2()
6:
            ' M = 4·Counter − 3 is the CDAB column of Gauss point Counter. The three calls must
            ' keep this order: ELSA3 fills the m-dependent interface and base matrices, ELSA3A
            ' folds them into SA, and ELSA4 solves SA and back-substitutes up the layers.
            M = 1
            Counter = 1
            For K = 1 To NBZ
                For J = 1 To NGQP
                    ' FM is the transform variable m, so the integration grid stretches with WRL,
                    ' the larger of the load radius and the current distance.
                    FM = GP(Counter) / WRL
                    ELSA3(FM)
                    ELSA3A(FM)
                    ELSA4(FM, M)
                    Counter = (Counter + 1)
                    M = M + 4
                Next J
            Next K
11:
            Counter = 1
            ' AL = RL/WRL makes X = m·RL; AJ1 is recomputed every time the coefficients are,
            ' because both depend on WRL.
            AL = RL / WRL
            For K = 1 To NBZ
                For J = 1 To NGQP
                    X = GP(Counter) * AL
                    AJ1(Counter) = ELSA12(X, 1)
                    Counter = (Counter + 1)
                Next J
            Next K
            ' KSW3 = 2 only when the nearest distance is below 0.0001: that point lies on a load
            ' axis, needs no RJ0 or RJ1, and gets the short window NTEST = 2, which becomes 3
            ' after the increment.
            Select Case KSW3
                Case 1
                    GoTo 16
                Case 2
            End Select
            NTEST = 2
            GoTo 22
16:
            ' RJ0 and RJ1 depend on the current distance WR, so this block runs for every sorted
            ' distance that takes the off-axis path.
            Counter = 1
            AL = WR / WRL
            For K = 1 To NBZ
                For J = 1 To NGQP
                    X = GP(Counter) * AL
                    RJ0(Counter) = ELSA12(X, 0)
                    RJ1(Counter) = ELSA12(X, 1)
                    Counter = (Counter + 1)
                Next J
            Next K
            ' The window grows with the ratio of the larger to the smaller of WR and RL, rounded
            ' by CLng. Example: RL = 150 and WR = 400 give 2.667, then 3, NTEST 4 and NTSI 5; WR =
            ' 100 gives 1.5001, then 2 and NTEST 3; a ratio of 12 gives 13, capped at 10.
            Select Case Math.Sign(WR - RL)
                Case -1, 0
                Case 1
                    GoTo 21
            End Select
            ' A zero WR would make the ratio undefined; 1e−8 makes it huge so NTEST caps at 10,
            ' and ELSA8 later divides by this same WR.
            If WR = 0 Then
                WR = 10 ^ -8
            End If
            NTEST = CLng((RL / WR) + 0.0001)
            GoTo 22
21:
            ' Validation keeps RL at 0.03 or more, so this guard only keeps the division defined.
            If RL = 0 Then
                RL = 10 ^ -8
            End If
            NTEST = CLng((WR / RL) + 0.0001)
22:
            NTEST = NTEST + 1
            Select Case Math.Sign(NTEST - 10)
                Case -1, 0
                    GoTo 23
                Case 1
            End Select
            NTEST = 10
23:
            ' NTSI = NTEST + 1 is the number of consecutive intervals ELSA8 compares; TRESS(11) in
            ' ELSA8 holds at most 11.
            NTSI = CInt(NTEST + 1)
            ' For each depth the layer is found, then ELSA8 integrates and ELSA9 stores into
            ' ANS(·, NRC, NZC).
            For Counter = 1 To NZ
                KSW4 = 1
                NZC = Counter
                WZ = Z(NZC)
                ' A depth of exactly 0 sets KSW4 = 2, so ELSA8 uses exp(0) = 1 without the cutoff
                ' test.
                Select Case Math.Sign(WZ)
                    Case -1, 1
                    Case 0
                        KSW4 = 2
                End Select
                Select Case NLSW
                    Case 1 To 2
                        GoTo 26
                    Case 3
                End Select
                LAY = 1
                GoTo 30
26:
                ' The first interface with WZ ≤ DI(K) + 0.001 names the layer, so a depth on an
                ' interface belongs to the upper layer. Example: TH = 100, 200, 0 gives DI = 100,
                ' 300; Z = 100 gives layer 1, Z = 150 layer 2 and Z = 400 layer NEL = 3.
                For K = 1 To NEI
                    Select Case Math.Sign(WZ - (DI(K) + 0.001))
                        Case -1, 0
                            LAY = K
                            GoTo 30
                    End Select
                Next K
                LAY = NEL
30:
                LAYZ(NZC) = LAY
                ELSA8()
                ELSA9()
            Next Counter
            ' Every later distance is at least R(1) and takes the off-axis path at 16.
            KSW3 = 1
            NRC = NRC + 1
            ' After the last sorted distance every ANS entry is filled, and ELSA11 superposes and
            ' stores the results.
            Select Case Math.Sign(NRC - NR)
                Case 1
                    GoTo 32
            End Select
            ' Because R ascends, a distance not beyond RL means WRL is still RL, so CDAB and AJ1
            ' are reused and only RJ0, RJ1 and the window are redone; a larger distance becomes
            ' the new WRL and forces a full solve. Example: RL = 150 with distances 0, 100, 300,
            ' 450 solves three times, at WRL = 150, 300 and 450.
            WR = R(NRC)
            Select Case Math.Sign(WR - RL)
                Case -1, 0
                    GoTo 16
            End Select
            WRL = WR
            Select Case NLSW
                Case 1 To 2
                    GoTo 6
                Case 3
                    GoTo 4
            End Select
32:
            ' ELSA11 reads ANS through IXR, so it runs only after every sorted distance has been
            ' processed.
            ELSA11(SFLAG, 3)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Builds GP: each interval between consecutive GM breakpoints, starting from 0, receives NGQP
    ''' points at its midpoint P plus ALPH times offsets GAUSSP, which lie within ±0.5. Example, the
    ''' first interval [0, 1]: P = 0.5, ALPH = 1, GP(1 … 4) ≈ 0.069, 0.330, 0.670, 0.931. The points
    ''' are in units of m·WRL, so callers divide by WRL.
    ''' </summary>
    Private Sub ELSA1()
        Dim GM(46) As Double
        Dim GAUSSP(4) As Double
        Dim PA As Double
        Dim SUM As Double
        Dim P As Double
        Dim ALPH As Double
        Dim L As Integer
        Dim K As Integer
        Dim I As Integer
        ' Ascending interval ends; only the first NBZ are used, and the order must hold for every
        ' ALPH to stay positive.
        GM(1) = 1
        GM(2) = 2.40482556
        GM(3) = 3.83170597
        GM(4) = 5.52007811
        GM(5) = 7.01558667
        GM(6) = 8.65372791
        GM(7) = 10.1734681
        GM(8) = 11.7915344
        GM(9) = 13.3236919
        GM(10) = 14.9309177
        GM(11) = 16.4706301
        GM(12) = 18.071064
        GM(13) = 19.6158585
        GM(14) = 21.2116366
        GM(15) = 22.7600844
        GM(16) = 24.3524715
        GM(17) = 25.9036721
        GM(18) = 27.4934791
        GM(19) = 29.0468285
        GM(20) = 30.6346065
        GM(21) = 32.1896799
        GM(22) = 33.7758202
        GM(23) = 35.3323076
        GM(24) = 36.9170984
        GM(25) = 38.4747662
        GM(26) = 40.0584258
        GM(27) = 41.6170942
        GM(28) = 43.1997917
        GM(29) = 44.759319
        GM(30) = 46.3411884
        GM(31) = 47.9014609
        GM(32) = 49.4826099
        GM(33) = 51.0435352
        GM(34) = 52.6240518
        GM(35) = 54.1855536
        GM(36) = 55.7655108
        GM(37) = 57.3275254
        GM(38) = 58.9069839
        GM(39) = 60.4694578
        GM(40) = 62.0484692
        GM(41) = 63.6113567
        GM(42) = 65.1899648
        GM(43) = 66.7532267
        GM(44) = 68.3314693
        GM(45) = 69.8950718
        GM(46) = 71.4729816
        GAUSSP(1) = -0.430568156
        GAUSSP(2) = -0.169990522
        GAUSSP(3) = 0.169990522
        GAUSSP(4) = 0.430568156
        L = 0
        SUM = 0
        For K = 1 To NBZ
            PA = GM(K)
            P = (PA + SUM) / 2
            ALPH = PA - SUM
            For I = 1 To NGQP
                L = L + 1
                GP(L) = P + ALPH * GAUSSP(I)
            Next I
            SUM = PA
        Next K
    End Sub
    ''' <summary>
    ''' Derives what the other routines share: NLSW from the layer count; KSW1, KSW2, NI, NEI and NX
    ''' from the last thickness and CI; the depths DI and exponent table EX; the sorted distances R
    ''' with their map IXR; the first WR, WRL and KSW3; and RLP. An error path sets IERR and jumps
    ''' to the end, so the fields after that point keep their previous values.
    ''' </summary>
    Private Sub ELSAI(ByVal EFLAG As Double, ByVal SFLAG As Byte, ByVal CI As String, ByVal TH() As Double, ByVal FORR As Double, ByVal TITLE As String)
        Dim RRX(500) As Double
        Dim TOKEN(8) As String
        Dim NUM(10) As String
        Dim C As String
        Dim E As String
        Dim SUM As Double
        Dim TEMP As Double
        Dim R2 As Double
        Dim XXK As Double
        Dim IERR As Double
        Dim XI As Double
        Dim X As Double
        Dim Y As Double
        Dim Z1 As Double
        Dim I As Double
        Dim J As Double
        Dim K As Double
        Dim L As Double
        Dim M As Double
        Dim N As Double
        NUM(1) = "ONE"
        NUM(2) = "TWO"
        NUM(3) = "TREE"
        NUM(4) = "FOUR"
        NUM(5) = "FIVE"
        NUM(6) = "SIX"
        NUM(7) = "SEVEN"
        NUM(8) = "EIGHT"
        NUM(9) = "NINE"
        NUM(10) = "TEN"
        C = "FF"
        E = "NF"
        TOKEN(1) = "NUMBER OF ELASTIC LAYERS OUTSIDE LIMIT OF 1 - 10"
        TOKEN(2) = "NUMBER OF XY VALUES OUTSIDE LIMIT OF 1 - 10    "
        TOKEN(3) = "NUMBER OF Z VALUES OUTSIDE LIMIT OF 1 - 10     "
        TOKEN(4) = "LOAD IMPROPERLY DESCRIBED                      "
        TOKEN(5) = "ELASTIC LAYER DATA IMPROPER                    "
        TOKEN(6) = "Z VALUE IMPROPER                               "
        TOKEN(7) = "NUMBER OF LOADS OUTSIDE LIMIT OF 1 - 10        "
        TOKEN(8) = "RIGID BASE INTERFACE IMPROPERLY DEFINED        "
        EFLAG = 1
        SUM = 0
        ' XXK is 1 here, so the Select falls through to the layer checks.
        XXK = 1
        Select Case XXK
            Case 1
            Case 2
                GoTo 50
        End Select
        XXK = 2
        ' NEL = 1 gives NLSW 3, NEL = 2 gives 2, and NEL ≥ 3 gives 1; NEL < 1 jumps straight to
        ' the end.
        Select Case Math.Sign(NEL - 1)
            Case -1
                IERR = 1
                GoTo 49
            Case 1
                GoTo 1
        End Select
        NLSW = 3
        GoTo 2
1:
        Select Case Math.Sign(NEL - 3)
            Case 0, 1
                GoTo 3
        End Select
        NLSW = 2
        GoTo 2
3:
        NLSW = 1
2:
        ' Every layer above the last needs positive thickness, or IERR becomes 5; the sign of the
        ' last thickness then chooses the bottom model. The jumps to 7 skip the bottom handling
        ' for the upper layers.
        For J = 1 To NEL
            Select Case Math.Sign(J - NEL)
                Case -1
                    Select Case Math.Sign(TH(J))
                        Case -1, 0
                            GoTo 47
                        Case 1
                            GoTo 7
                    End Select
                Case 1
                    GoTo 47
            End Select
            Select Case Math.Sign(TH(J))
                Case -1
                    GoTo 47
                Case 1
                    GoTo 5
            End Select
            ' Last thickness 0 means a half-space below: NI = NEL − 1 layers have a finite bottom,
            ' and NX = 2 makes ELSA3A read every other EX entry.
            NI = NEL - 1
            NX = 2
            KSW1 = 1
            GoTo 6
5:
            ' Positive last thickness means a rigid base at DI(NEL), with NI = NEL; CI picks the
            ' base relation, "FF" giving KSW2 1, "NF" giving 2 and anything else IERR 8.
            ' linearAnalysis always passes "FF".
            NI = NEL
            NX = 1
            KSW1 = 2
            If CI <> C Then
                If CI <> E Then
                    GoTo 48
                End If
                KSW2 = 2
            Else
                KSW2 = 1
            End If
6:
            ' NEI counts interfaces between layers whether or not there is a base.
            NEI = NEL - 1
7:
        Next J
        Select Case NLSW
            Case 1 To 2
                GoTo 9
            Case 3
        End Select
        ' One layer: ELSA2A needs only its depth and the two exponents 0 and 2·TH(1).
        DI(1) = TH(1)
        EX(1) = 0
        EX(2) = 2 * TH(1)
        GoTo 17
9:
        ' DI is cumulative: TH = 100, 200, 0 gives DI(1) = 100 and DI(2) = 300.
        DI(1) = TH(1)
        Select Case Math.Sign(NI - 1)
            Case -1, 0
                GoTo 12
        End Select
        For J = 2 To NI
            DI(J) = DI(J - 1) + TH(J)
        Next J
12:
        ' EX gets 2^NEL entries by doubling: for each layer from the bottom up, 2·TH is added to
        ' every entry already present. Example TH = 100, 200, 0: the bottom gives 0, 0; layer 2
        ' gives 0, 0, 400, 400; layer 1 gives 0, 0, 400, 400, 200, 200, 600, 600. NEX itself is
        ' 2^NI.
        NEX = CInt(2 ^ NI)
        J = 1
        K = 1
        EX(1) = 0
        For M = 1 To NEL
            I = NEL + 1 - M
            TEMP = 2 * TH(I)
            For L = 1 To K
                J = J + 1
                EX(J) = TEMP + EX(L)
            Next L
            K = K * 2
        Next M
17:
        Select Case KSW1
            Case 1
                GoTo 21
            Case 2
        End Select
        ' With a rigid base, each depth more than 0.0001 below DI(NI) lowers the field NZ by one,
        ' which is the count ELSA11 loops over.
        XI = DI(NI)
        For J = 1 To NZ
            K = NZ - J + 1
            Select Case Math.Sign(XI + 0.0001 - Z(K))
                Case -1
                    NZ = NZ - 1
            End Select
        Next J
        ' With a rigid base, ELSA2 and ELSA2A divide by 3 − 4ν of the bottom layer, which is zero
        ' at 0.75, so ratios above 0.748 and below 0.752 are refused with IERR 5; the half-space
        ' case jumps to 21 before this check.
        Select Case Math.Sign(V(NEL) - 0.748)
            Case -1, 0
                GoTo 21
        End Select
        Select Case Math.Sign(V(NEL) - 0.752)
            Case -1
                GoTo 47
        End Select
21:
        ' NR = NXY·NLD distances in point-major order, pair k = (point − 1)·NLD + load. Example:
        ' loads at (0,0) and (300,0) with one point at (0,0) give R = 0, 300.
        NR = NXY * NLD
        N = NR
        J = 1
        For K = 1 To NXY
            X = XP(K)
            Y = YP(K)
            For M = 1 To NLD
                R(J) = Math.Sqrt((Y - YL(M)) ^ 2 + (X - XL(M)) ^ 2)
                RRX(J) = R(J)
                J = J + 1
            Next M
        Next K
        Select Case Math.Sign(NR - 1)
            Case -1, 0
                GoTo 31
        End Select
        ' Exchange sort into ascending order; RRX keeps the unsorted copy for the IXR map.
        K = NR - 1
        For J = 1 To K
            M = J + 1
            For I = M To NR
                Select Case Math.Sign(R(J) - R(I))
                    Case 1
                        TEMP = R(J)
                        R(J) = R(I)
                        R(I) = TEMP
                End Select
            Next I
        Next J
31:
        ' Each unsorted distance maps to the first sorted entry within 0.02, so near-equal
        ' distances share one set of results in ELSA11; since R is a permutation of RRX, a match
        ' always exists.
        For J = 1 To N
            R2 = RRX(J)
            For K = 1 To NR
                Select Case Math.Sign(Math.Abs(R2 - R(K)) - 0.02)
                    Case -1, 0
                        IXR(J) = K
                        GoTo 36
                End Select
            Next K
            EFLAG = 2
36:
        Next J
        ' WRL stays RL unless the nearest distance exceeds RL by more than 0.0001, in which case
        ' WRL = R(1); either way WRL is the larger of the two, within that tolerance.
        Select Case Math.Sign(Math.Abs(RL - R(1)) - 0.0001)
            Case -1, 0
                GoTo 38
        End Select
        Select Case Math.Sign(RL - R(1))
            Case -1
                GoTo 39
        End Select
38:
        WRL = RL
        GoTo 40
39:
        WRL = R(1)
40:
        WR = R(1)
        ' A nearest distance within 0.0001 of zero is snapped to 0 and flagged KSW3 = 2, the
        ' on-axis case.
        Select Case Math.Sign(WR - 0.0001)
            Case -1, 0
                WR = 0
                KSW3 = 2
            Case Else
                KSW3 = 1
        End Select
        NRC = 1
        ' NBLL is the layer of the deepest depth: the first interface at or below Z(NZ), else NEL.
        Z1 = Z(NZ)
        For J = 1 To NEI
            NBLL = J
            Select Case Math.Sign(Z1 - DI(J))
                Case -1, 0
                    GoTo 45
            End Select
        Next J
        NBLL = NEL
45:
        ' SUM is set to 0 above and never changed, so RLP = RL·PRES, using the PRES field.
        If SUM = 0 Then
            RLP = RL * PRES
        Else
            RLP = RL
        End If
        GoTo 49
47:
        ' IERR is 5 for a bad thickness or Poisson's ratio and 8 for an unknown CI; every path
        ' then ends at the shared exit.
        IERR = 5
        GoTo 49
48:
        IERR = 8
49:
50:
        EFLAG = 2
    End Sub
    ''' <summary>
    ''' Computes single-layer coefficients for every Gauss point in one pass. For each m it forms
    ''' the 2×2 system SA, solves SA·(A, B) = (0, 1/m²) by Cramer's rule, and gets C and D from A
    ''' and B through the base relation. With no base, or once 2m·DI(1) exceeds TST1, C and D are 0,
    ''' A = −2ν/m³ and B = −1/m². SA here is a local array, not the field that ELSA3A and ELSA4 use.
    ''' </summary>
    Private Sub ELSA2A()
        Dim SA(2, 2) As Double
        Dim TP1 As Double
        Dim TP2 As Double
        Dim TP3 As Double
        Dim TP4 As Double
        Dim CX As Double
        Dim B0 As Double
        Dim CX2 As Double
        Dim CX3 As Double
        Dim CX4 As Double
        Dim CX5 As Double
        Dim XML As Double
        Dim FM2 As Double
        Dim FMS As Double
        Dim ET As Double
        Dim I As Integer
        Dim K As Integer
        Dim J As Integer
        Dim L As Integer
        ST1 = 2 * V(1)
        ST2 = ST1 - 1
        Select Case KSW1
            Case 1
                GoTo 4
        End Select
        ' Rigid-base constants with h = DI(1): B0 = 1 − 4ν, CX3 = 2h, CX4 = 2h², CX5 = 4(2ν − 1).
        CX = 1 / (3 - (4 * V(1)))
        B0 = 1 - (4 * V(1))
        CX2 = 2 * CX
        CX3 = 2 * DI(1)
        CX4 = CX3 * DI(1)
        CX5 = 4 * ST2
4:
        I = -3
        K = 0
        For J = 1 To NBZ
            For L = 1 To NGQP
                I = I + 4
                K = K + 1
                XML = GP(K) / WRL
                FM2 = 1 / XML
                FMS = FM2 * FM2
                Select Case KSW1
                    Case 1
                        GoTo 2
                End Select
                ET = XML * EX(2)
                Select Case Math.Sign(ET - TST1)
                    Case 1
                        GoTo 2
                End Select
                ' ET = exp(−2mh) ties the growing terms to the base depth.
                ET = Math.Exp(-ET)
                Select Case KSW2
                    Case 2
                        GoTo 1
                End Select
                ' KSW2 1 ("FF"): TP1 to TP4 express C and D as combinations of A and B, and also
                ' enter SA.
                TP1 = (B0 - XML * CX3) * CX * ET
                TP2 = (CX5 - XML * XML * CX4) * CX * FM2 * ET
                TP3 = CX2 * XML * ET
                TP4 = (B0 + XML * CX3) * CX * ET
                SA(1, 1) = XML + XML * TP1 + ST1 * TP3
                SA(1, 2) = -ST1 + XML * TP2 + ST1 * TP4
                SA(2, 1) = -XML + XML * TP1 + ST2 * TP3
                SA(2, 2) = ST2 + XML * TP2 + ST2 * TP4
                GoTo 3
1:
                ' KSW2 2 ("NF"): a simpler base relation without the 1/(3 − 4ν) factor.
                SA(1, 1) = XML - (XML * ET)
                SA(1, 2) = -ST1 + (ST1 - (2 * XML * DI(1))) * ET
                SA(2, 1) = -XML - (XML * ET)
                SA(2, 2) = ST2 + (ST2 - (2 * XML * DI(1))) * ET
3:
                ' Solves SA11·A + SA12·B = 0 and SA21·A + SA22·B = 1/m²; B follows from the first
                ' equation once A is known.
                CDAB(1, I) = -SA(1, 2) * FMS / ((SA(2, 1) * -SA(1, 2)) + (SA(2, 2) * SA(1, 1)))
                CDAB(1, I + 1) = SA(1, 1) * CDAB(1, I) / (-SA(1, 2))
                Select Case KSW2
                    Case 2
                        CDAB(1, I + 2) = -(CDAB(1, I) + (2 * DI(1) * CDAB(1, I + 1))) * ET
                        CDAB(1, I + 3) = CDAB(1, I + 1) * ET
                        GoTo 6
                End Select
                CDAB(1, I + 2) = TP1 * CDAB(1, I) + TP2 * CDAB(1, I + 1)
                CDAB(1, I + 3) = TP3 * CDAB(1, I) + TP4 * CDAB(1, I + 1)
                GoTo 6
2:
                CDAB(1, I) = -ST1 * FMS * FM2
                CDAB(1, I + 1) = -FMS
                CDAB(1, I + 2) = 0
                CDAB(1, I + 3) = 0
6:
            Next L
        Next J
    End Sub
    ''' <summary>
    ''' Sets the m-independent parts of the interface matrices. For interface i, PM = (1+ν_{i+1})E_i
    ''' / (E_{i+1}(1+ν_i)) yields the fixed diagonal entries of EI and the nine coefficients SV(i,
    ''' ·) that ELSA3 combines with m and 1/m. It also fixes the surface column s(·,·,2) and the
    ''' place values ISC, and with a rigid base it sets TB1 to TB5.
    ''' </summary>
    Private Sub ELSA2()
        Dim C1(20) As Double
        Dim I As Integer
        Dim J As Integer
        Dim PM As Double
        Dim PM1 As Double
        Dim XX As Double
        For I = 1 To NEI
            C1(I) = 1 / (4 * (1 - V(I)))
        Next I
        NEXD2 = CInt(Int(NEX / 2))
        NEIM1 = CInt(NEI - 1)
        NE = (NEIM1 * 4) + 1
        ' ISC holds powers of two counted from the bottom interface: NEI = 3 gives 4, 2, 1; with
        ' two layers only ISC(1) = 1 exists.
        ISC(NEI) = 1
        Select Case NLSW
            Case 1
            Case 2
                GoTo 3
        End Select
        For I = 1 To NEIM1
            J = NEI - I
            ISC(J) = ISC(J + 1) * 2
        Next I
3:
        I = 1
        For J = 1 To NE Step 4
            PM = ((1 + V(I + 1)) * E(I)) / (E(I + 1) * (1 + V(I)))
            PM1 = 1 - PM
            EI(J, 1, 1) = ((-4 * V(I)) + PM + 3) * C1(I)
            EI(J + 3, 1, 1) = EI(J, 1, 1)
            EI(J, 2, 2) = ((-PM * ((4 * V(I + 1)) - 3)) + 1) * C1(I)
            EI(J + 3, 2, 2) = EI(J, 2, 2)
            EI(J, 2, 1) = 0
            EI(J + 3, 2, 1) = 0
            SV(I, 1) = -2 * DI(I) * ((2 * V(I)) - 1 - (PM * ((2 * V(I + 1)) - 1))) * C1(I)
            SV(I, 2) = -PM1 * ((4 * V(I)) - 1) * C1(I)
            SV(I, 3) = -4 * DI(I) * (PM1 * (V(I) - V(I + 1))) * C1(I)
            SV(I, 4) = -PM1 * ((4 * V(I + 1)) - 1) * C1(I)
            SV(I, 5) = (1 + (2 * V(I + 1) * ((4 * V(I)) - 3)) - (PM * (1 + (2 * V(I) * ((4 * V(I + 1)) - 3))))) * C1(I)
            SV(I, 6) = (1 - (2 * V(I + 1) * ((4 * V(I)) - 1)) - (PM * (1 - (2 * V(I) * ((4 * V(I + 1)) - 1))))) * C1(I)
            XX = -2 * PM1 * C1(I)
            SV(I, 7) = -DI(I) * XX
            SV(I, 8) = -DI(I) ^ 2 * XX
            SV(I, 9) = XX
            I = I + 1
        Next J
        s(1, 1, 2) = -2 * V(1)
        s(1, 2, 2) = (2 * V(1)) - 1
        s(2, 1, 2) = 2 * V(1)
        s(2, 2, 2) = (2 * V(1)) - 1
        Select Case KSW1
            Case 1
                Exit Sub
            Case 2
        End Select
        ' Rigid-base constants with PM = 3 − 4ν of the last layer; ELSAI refuses ν near 0.75,
        ' where PM would be 0, and the half-space case has already exited above.
        PM = (3 - (4 * V(NEL)))
        TB1 = (1 - (4 * V(NEL))) / PM
        TB3 = 2 / PM
        TB4 = TB3 * DI(NI)
        TB5 = TB4 * DI(NI)
        TB2 = (4 * ((2 * V(NEL)) - 1)) / PM
    End Sub
    ''' <summary>
    ''' Fills the m-dependent entries of each interface block from SV, m and 1/m, and the surface
    ''' column s(·,·,1). With a rigid base it also sets RB and BA = EI·RB for the last block's rows
    ''' NE+1 and NE+3, which ELSA3A substitutes for those rows.
    ''' </summary>
    Private Sub ELSA3(ByVal FM As Double)
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim L As Integer
        Dim N As Integer
        Dim P As Integer
        Dim Q As Integer
        Dim Sum As Double
        Dim FM1 As Double
        FM1 = 1 / FM
        I = 1
        For J = 1 To NE Step 4
            EI(J, 1, 2) = SV(I, 1) + (FM1 * SV(I, 5))
            EI(J + 1, 1, 1) = SV(I, 2) + (FM * SV(I, 7))
            EI(J + 1, 1, 2) = SV(I, 3) + (FM * SV(I, 8)) + (FM1 * SV(I, 6))
            EI(J + 1, 2, 1) = FM * SV(I, 9)
            EI(J + 1, 2, 2) = SV(I, 4) - (FM * SV(I, 7))
            EI(J + 2, 1, 1) = SV(I, 2) - (FM * SV(I, 7))
            EI(J + 2, 1, 2) = SV(I, 3) - (FM * SV(I, 8)) - (FM1 * SV(I, 6))
            EI(J + 2, 2, 1) = -FM * SV(I, 9)
            EI(J + 2, 2, 2) = SV(I, 4) + (FM * SV(I, 7))
            EI(J + 3, 1, 2) = SV(I, 1) - (FM1 * SV(I, 5))
            I = I + 1
        Next J
        s(1, 1, 1) = FM
        s(1, 2, 1) = -FM
        s(2, 1, 1) = FM
        s(2, 2, 1) = FM
        Select Case KSW1
            Case 1
                Exit Sub
            Case 2
        End Select
        Select Case KSW2
            Case 1
            Case 2
                GoTo 2
        End Select
        ' KSW2 1 uses a base relation that varies with m; KSW2 2 uses the constant form built on
        ' −2·DI(NI).
        RB(1, 1) = TB1 - (FM * TB4)
        RB(1, 2) = (FM1 * TB2) - (FM * TB5)
        RB(2, 1) = FM * TB3
        RB(2, 2) = TB1 + (FM * TB4)
        GoTo 3
2:
        RB(1, 1) = -1
        RB(1, 2) = -2 * DI(NI)
        RB(2, 1) = 0
        RB(2, 2) = 1
3:
        ' BA(1) = EI(NE+1)·RB and BA(2) = EI(NE+3)·RB: the last interface's maps from the lower
        ' layer's C and D, re-expressed through that layer's A and B.
        N = 1
        P = NE + 1
        Q = P + 2
        For L = P To Q Step 2
            For J = 1 To 2
                For K = 1 To 2
                    Sum = 0
                    For I = 1 To 2
                        Sum = Sum + (EI(L, J, I) * RB(I, K))
                    Next I
                    BA(N, J, K) = Sum
                Next K
            Next J
            N = N + 1
        Next L
    End Sub
    ''' <summary>
    ''' Builds SA, the 2×2 matrix linking the surface conditions to the bottom layer's A and B, as a
    ''' sum of exponent terms. Each term multiplies the surface matrix s(I) by one of the four
    ''' matrices of every interface, chosen by the digits ISS, and scales the product by
    ''' exp(−m·EX(N)). Products for leading interfaces whose digit did not change are reused from
    ''' EIT, so only the tail is multiplied again.
    ''' </summary>
    Private Sub ELSA3A(ByVal FM As Double)
        Dim EIT(20, 2, 2) As Double
        Dim T(2, 2, 2) As Double
        Dim ISS(20) As Integer
        Dim NSS(20) As Integer
        Dim NA As Integer
        Dim JB As Integer
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim L As Integer
        Dim M As Integer
        Dim N As Integer
        Dim JREF As Integer
        Dim NS As Integer
        Dim JP As Integer
        Dim JM As Integer
        Dim KP As Integer
        Dim NEP1 As Integer
        Dim NEP3 As Integer
        Dim F1 As Double
        Dim EX1 As Double
        Dim Sum As Double
        F1 = 1 / FM
        Select Case KSW1
            Case 1
                GoTo 6
            Case 2
        End Select
        ' Saves the last interface's rows NE+1 and NE+3 in T and puts BA in their place, so the
        ' chain already includes the base relation; the end of the method restores them.
        K = 0
        NEP1 = NE + 1
        NEP3 = NEP1 + 2
        For L = NEP1 To NEP3 Step 2
            K = K + 1
            For I = 1 To 2
                For J = 1 To 2
                    T(K, J, I) = EI(L, J, I)
                    EI(L, J, I) = BA(K, J, I)
                Next J
            Next I
        Next L
6:
        For I = 1 To 2
            For L = 1 To 2
                SA(I, L) = 0
            Next L
        Next I
        ' The initial NSS(1) = 3 differs from the first term's digit 0, forcing the first product
        ' to start from interface 1.
        NSS(1) = 3
        ' N advances by NX per term and is not reset between the two surface rows, so together
        ' they walk EX once: with NX = 1 the first row takes the first half and the second row the
        ' rest, and with NX = 2 only the odd entries are used.
        N = 1
        For I = 1 To 2
            For L = 1 To 2
                For JP = 1 To 2
                    EIT(1, L, JP) = s(I, L, JP)
                Next JP
            Next L
            ' A term whose exponent m·EX(N) exceeds TST1 is skipped, but N still advances.
            For K = 1 To NEXD2
                EX1 = FM * EX(N)
                Select Case Math.Sign(EX1 - TST1)
                    Case 1
                        GoTo 10
                End Select
                EX1 = Math.Exp(-EX1)
                ' Splits N − 1 into one digit per interface. Example with NEI = 2 and ISC = 2, 1:
                ' N = 6 gives NA = 5, so ISS(1) = Int(5/2) = 2, and ISS(2) = 5, reduced by 4 to 1.
                For L = 1 To NEI
                    NA = N - 1
                    Do
                        JB = Int(NA / ISC(L))
                        Select Case Math.Sign(JB - 3)
                            Case -1, 0
                                Exit Do
                        End Select
                        NA = Int(NA - (4 * ISC(L)))
                    Loop
                    ISS(L) = JB
                Next L
                ' NS becomes the first interface whose digit changed; if none changed it ends at
                ' NEI, so only the last product is redone.
                For L = 1 To NEI
                    NS = L
                    Select Case Math.Sign(ISS(L) - NSS(L))
                        Case -1, 1
                            GoTo 11
                    End Select
                Next L
11:
                For L = 1 To NEI
                    NSS(L) = ISS(L)
                Next L
                ' Multiplies again from interface NS down, EIT(n+1) = EIT(n)·EI(block row +
                ' digit), then adds the full product times exp(−m·EX(N)) to SA.
                L = ((NS - 1) * 4) + 1
                For JREF = L To NE Step 4
                    J = JREF + ISS(NS)
                    For M = 1 To 2
                        For JM = 1 To 2
                            Sum = 0
                            For JP = 1 To 2
                                Sum = Sum + (EIT(NS, M, JP) * EI(J, JP, JM))
                            Next JP
                            EIT(NS + 1, M, JM) = Sum
                        Next JM
                    Next M
                    NS = NS + 1
                Next JREF
                For M = 1 To 2
                    For KP = 1 To 2
                        SA(M, KP) = SA(M, KP) + (EIT(NS, M, KP) * EX1)
                    Next KP
                Next M
10:
                N = N + NX
            Next K
        Next I
        Select Case KSW1
            Case 1
                Exit Sub
            Case 2
        End Select
        ' Puts the saved rows back, so ELSA4 and the next Gauss point see the unmodified last
        ' block.
        K = 0
        NEP1 = NE + 1
        NEP3 = NEP1 + 2
        For L = NEP1 To NEP3 Step 2
            K = K + 1
            For I = 1 To 2
                For J = 1 To 2
                    EI(L, J, I) = T(K, J, I)
                Next J
            Next I
        Next L
    End Sub
    ''' <summary>
    ''' Solves SA for the bottom layer's A and B at CDAB column M and sets its C and D: zero with no
    ''' base or past the cutoff, otherwise RB·(A,B)·exp(−2m·DI(NI)). It then walks up the
    ''' interfaces, filling each layer's four coefficients from the layer below through EI.
    ''' </summary>
    Private Sub ELSA4(ByVal FM As Double, ByVal M As Integer)
        Dim ETS(4) As Double
        Dim F2 As Double
        Dim ET As Double
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim L As Integer
        Dim LP As Integer
        Dim N As Integer
        Dim N1 As Integer
        Dim N2 As Integer
        Dim JP As Integer
        Dim JP1 As Integer
        Dim JP2 As Integer
        Dim KP As Integer
        Dim KPL As Integer
        Dim J1 As Integer
        Dim J3 As Integer
        ETS(1) = 1
        ETS(4) = 1
        F2 = 1 / FM
        ' The same Cramer solution as in ELSA2A: SA·(A, B) = (0, 1/m²).
        CDAB(NEL, M) = -SA(1, 2) * F2 * F2 / ((-SA(2, 1) * SA(1, 2)) + (SA(2, 2) * SA(1, 1)))
        CDAB(NEL, M + 1) = SA(1, 1) * CDAB(NEL, M) / (-SA(1, 2))
        Select Case KSW1
            Case 1
                GoTo 5
            Case 2
        End Select
        ET = FM * DI(NI) * 2
        Select Case Math.Sign(ET - TST1)
            Case 1
                GoTo 5
        End Select
        ET = Math.Exp(-ET)
        CDAB(NEL, M + 2) = ((RB(1, 1) * CDAB(NEL, M)) + (RB(1, 2) * CDAB(NEL, M + 1))) * ET
        CDAB(NEL, M + 3) = ((RB(2, 1) * CDAB(NEL, M)) + (RB(2, 2) * CDAB(NEL, M + 1))) * ET
        GoTo 4
5:
        CDAB(NEL, M + 2) = 0
        CDAB(NEL, M + 3) = 0
4:
        ' Back-substitution runs from the lowest interface up; each layer's four columns are
        ' cleared first because the loop below adds into them.
        For J = 1 To NEI
            I = NEI - J + 1
            N2 = Int(M + 3)
            For N = M To N2
                CDAB(I, N) = 0
            Next N
            N1 = I + 1
            L = ((I - 1) * 4) + 1
            ' ETS holds 1, exp(−2m·d), exp(+2m·d) and 1 for the maps (A,B)←(A,B), (C,D)←(A,B),
            ' (A,B)←(C,D) and (C,D)←(C,D). Beyond the cutoff only the first map is used, which
            ' keeps exp(+2m·d) from overflowing; when the layer below has C = 0, only the two maps
            ' from its A and B apply.
            ET = 2 * FM * DI(I)
            Select Case Math.Sign(ET - TST1)
                Case -1, 0
                    GoTo 1
            End Select
            JP1 = 1
            JP2 = 1
            GoTo 8
1:
            ETS(2) = Math.Exp(-ET)
            JP2 = 2
            ETS(3) = 1 / ETS(2)
            Select Case Math.Sign(CDAB(N1, M + 2))
                Case -1, 1
                    GoTo 7
            End Select
            JP1 = 1
            GoTo 8
7:
            JP1 = 2
8:
            ' L walks the block: JP 1 uses rows b and b+2 and JP 2 uses rows b+1 and b+3, adding 2
            ' per target pair and subtracting 3 per source pair.
            K = M - 2
            KP = 0
            For JP = 1 To JP1
                LP = M - 1
                K = K + 2
                KPL = K + 1
                For J3 = 1 To JP2
                    KP = KP + 1
                    For J1 = 1 To 2
                        LP = LP + 1
                        CDAB(I, LP) = CDAB(I, LP) + (ETS(KP) * ((EI(L, J1, 1) * CDAB(N1, K)) + (EI(L, J1, 2) * CDAB(N1, KPL))))
                    Next J1
                    L = L + 2
                Next J3
                L = L - 3
            Next JP
        Next J
    End Sub
    ''' <summary>
    ''' Returns the kernel value stored in AJ1, RJ0 and RJ1; A = N + 1 chooses the coefficient set,
    ''' 2 and 3 their own and every other value the default set. Up to X = 8 it sums a Chebyshev
    ''' series in X²/16 − 2, scaled by X/8 or X²/64 for A = 2 or 3. Above 8 it combines two series
    ''' in 256/X² − 2 with the sine and cosine of X minus a fixed phase, divided by √X. Both series
    ''' arguments stay within [−2, 2].
    ''' </summary>
    Private Function ELSA12(ByVal X As Double, ByVal N As Integer) As Double
        Dim P1(12) As Double
        Dim Q1(5) As Double
        Dim P2(5) As Double
        Dim P3(12) As Double
        Dim Q3(5) As Double
        Dim Q4(5) As Double
        Dim P4(12) As Double
        Dim Q5(5) As Double
        Dim Q6(5) As Double
        Dim PIS As Double
        Dim PI3 As Double
        Dim SRPI As Double
        Dim PI5 As Double
        Dim PI4 As Double
        Dim TERM1 As Double
        P1(1) = (-3.0E-09)
        P1(2) = 7.6E-08
        P1(3) = (-1.762E-06)
        P1(4) = 0.00003246
        P1(5) = (-0.000460626)
        P1(6) = 0.00481918
        P1(7) = (-0.034893769)
        P1(8) = 0.158067102
        P1(9) = (-0.370094994)
        P1(10) = 0.265178613
        P1(11) = (-0.008723442)
        P1(12) = 0.315455943
        Q1(1) = (-1.0E-09)
        Q1(2) = 1.8E-08
        Q1(3) = (-7.41E-07)
        Q1(4) = 0.000068385
        Q1(5) = (-0.031111709)
        P2(1) = 2.0E-09
        P2(2) = (-5.2E-08)
        P2(3) = 0.000003075
        P2(4) = (-0.000536522)
        P2(5) = 1.9989207
        P3(1) = (-1.0E-09)
        P3(2) = 2.9E-08
        P3(3) = (-7.62E-07)
        P3(4) = 0.000015887
        P3(5) = (-0.000260444)
        P3(6) = 0.00324027
        P3(7) = (-0.029175525)
        P3(8) = 0.17770912
        P3(9) = (-0.661443934)
        P3(10) = 1.2879941
        P3(11) = (-1.1918012)
        P3(12) = 1.29671754
        Q3(1) = 1.0E-09
        Q3(2) = (-2.1E-08)
        Q3(3) = 0.000000914
        Q3(4) = (-0.000096277)
        Q3(5) = 0.093555574
        Q4(1) = (-2.0E-09)
        Q4(2) = 0.000000062
        Q4(3) = (-0.000003987)
        Q4(4) = 0.00089899
        Q4(5) = 2.0018061
        P4(1) = 0.0
        P4(2) = 0.00000001
        P4(3) = (-3.0E-07)
        P4(4) = 0.00000687
        P4(5) = (-0.00012739)
        P4(6) = 0.00182998
        P4(7) = (-0.01956901)
        P4(8) = 0.1477076
        P4(9) = (-0.73040548)
        P4(10) = 2.1320394
        P4(11) = (-3.3063936)
        P4(12) = 3.3238407
        Q5(1) = 0.0
        Q5(2) = 0.00000004
        Q5(3) = (-0.00000173)
        Q5(4) = 0.00029315
        Q5(5) = 0.46933982
        Q6(1) = 0.0
        Q6(2) = (-0.000000112)
        Q6(3) = 0.00000897
        Q6(4) = (-0.00637178)
        Q6(5) = 1.9872383
        Dim A As Integer = Int(N + 1)
        Select Case Math.Sign(X - 8.0)
            Case -1, 0
                TERM1 = ((X * X) * 0.0625) - 2
                Select Case A
                    Case 2
                        PI4 = (X * CHEB(P3, 12, TERM1)) / 8
                    Case 3
                        PI4 = ((X * X) / 64) * CHEB(P4, 12, TERM1)
                    Case Else
                        PI4 = CHEB(P1, 12, TERM1)
                End Select
            Case Else
                TERM1 = (256 / (X * X)) - 2
                PIS = 0.78539816
                PI3 = 2.3561945
                SRPI = 0.797884561
                PI5 = 3.9269908
                Select Case A
                    Case 2
                        PI4 = (-(8 / X) * CHEB(Q3, 5, TERM1) * Math.Sin(X - PI3))
                        PI4 = PI4 + (CHEB(Q4, 5, TERM1) * Math.Cos(X - PI3))
                        PI4 = (PI4 * SRPI) / Math.Sqrt(X)
                    Case 3
                        PI4 = (-(8 / X) * CHEB(Q5, 5, TERM1) * Math.Sin(X - PI5))
                        PI4 = PI4 + (CHEB(Q6, 5, TERM1) * Math.Cos(X - PI5))
                        PI4 = (PI4 * SRPI) / Math.Sqrt(X)
                    Case Else
                        PI4 = (-(8 / X) * CHEB(Q1, 5, TERM1) * Math.Sin(X - PIS))
                        PI4 = PI4 + (CHEB(P2, 5, TERM1) * Math.Cos(X - PIS))
                        PI4 = (PI4 * SRPI) / Math.Sqrt(X)
                End Select
        End Select
        ELSA12 = PI4
    End Function
    ''' <summary>
    ''' Sums a Chebyshev series by the backward three-term recurrence, with A(1) the highest-order
    ''' coefficient, Z twice the series variable and the last coefficient entering halved. Example N
    ''' = 2, A = (a, b): AI(3) = a, AI(4) = Z·a + b, result ½(Z·a + b). AI(14) limits N to 12.
    ''' </summary>
    Private Function CHEB(ByVal A() As Double, ByVal N As Integer, ByVal Z As Double) As Double
        Dim AI(14) As Double
        Dim M As Double
        AI(1) = 0
        AI(2) = 0
        For M = 1 To N
            AI(M + 2) = ((Z * AI(M + 1)) - AI(M)) + A(M)
        Next M
        CHEB = 0.5 * (AI(N + 2) - AI(N))
    End Function
    ''' <summary>
    ''' Integrates over m, interval by interval, the six sums for layer LAY, depth WZ and distance
    ''' WR. Each Gauss point weights the layer coefficients by m, AJ1 and RJ0 or RJ1, with the
    ''' decaying terms A, B scaled by exp(−mz) and the growing terms C, D by exp(+mz). IND records
    ''' why the loop stopped: all NBZ intervals ran (1), the convergence test ended it (2), or the
    ''' exponent cutoff did (3).
    ''' </summary>
    Private Sub ELSA8()
        Dim WEIGHT(4) As Double
        Dim G As Double
        Dim FM As Double
        Dim FKKX As Double
        Dim FMJ1W As Double
        Dim AJ0W As Double
        Dim AJ1W As Double
        Dim AJ2W As Double
        Dim BMB As Double
        Dim NW As Double
        Dim BW As Double
        Dim BMB1 As Double
        Dim BMIP1 As Double
        Dim BW1 As Double
        Dim FAKTOR As Double
        Dim VSEK As Double
        Dim SSEK As Double
        Dim RDPK As Double
        Dim VDPK As Double
        Dim RSEK As Double
        Dim TSEK As Double
        Dim PRIL As Double
        Dim TRESS(11) As Double
        Dim L As Integer
        Dim J As Integer
        Dim K As Integer
        Dim M As Integer
        ' The weights sum to 1, so each interval's weighted sum is an average, which FAKTOR turns
        ' into an integral.
        WEIGHT(1) = 0.173927423
        WEIGHT(2) = 0.326072577
        WEIGHT(3) = 0.326072577
        WEIGHT(4) = 0.173927423
        G = 0.861136312
        ITS = 1
        VSE = 0
        SSE = 0
        RDP = 0
        VDP = 0
        RSE = 0
        TSE = 0
        ST1 = 2 * V(LAY)
        ST2 = 1 - ST1
        ST3 = 2 * ST2
        ST4 = 1 + ST1
        KSW5 = 1
        KSW6 = 1
        NAB = 0
        NBZC = 0
        L = 0
        J = -3
        For K = 1 To NBZ
            VSEK = 0
            SSEK = 0
            RDPK = 0
            VDPK = 0
            RSEK = 0
            TSEK = 0
            NBZC = NBZC + 1
            For M = 1 To NGQP
                L = L + 1
                J = (J + 4)
                ' J = 4L − 3 is the CDAB column for point L, the same column ELSA4 wrote as M.
                FM = GP(L) / WRL
                Select Case KSW4
                    Case 1
                        ' Past the cutoff, KSW6 = 2 skips this point and, since m only grows, the
                        ' rest of the interval; the end of the interval then stops the integration
                        ' with IND 3 unless convergence stops it first.
                        FKKX = FM * WZ
                        Select Case Math.Sign(FKKX - TST1)
                            Case 1
                                KSW6 = 2
                                GoTo 4
                        End Select
                        FKKX = Math.Exp(FKKX)
                    Case Else
                        FKKX = 1
                End Select
                FMJ1W = FM * AJ1(L) * WEIGHT(M)
                ' Off axis the kernel pairs AJ1 with RJ0 or RJ1; on axis (KSW3 2) the RJ0 factor
                ' is taken as 1 and no RJ1 term exists, so SSE and RDP stay 0.
                Select Case KSW3
                    Case 1
                        AJ0W = FMJ1W * RJ0(L)
                        AJ1W = FMJ1W * RJ1(L)
                        AJ2W = FM * AJ0W
                    Case Else
                        AJ0W = FM * FMJ1W
                End Select
                BMB = CDAB(LAY, J + 1)
                NW = FM * (CDAB(LAY, J) + (BMB * WZ)) / FKKX
                BW = BMB / FKKX
                Select Case KSW3
                    Case 1
                        VSEK = VSEK + (AJ2W * ((ST2 * BW) + NW))
                        SSEK = SSEK + (FM * AJ1W * ((-ST1 * BW) + NW))
                        RDPK = RDPK + (AJ1W * (BW - NW))
                        VDPK = VDPK - (AJ0W * ((ST3 * BW) + NW))
                        RSEK = RSEK + (AJ2W * ((ST4 * BW) - NW))
                        TSEK = TSEK + (AJ2W * BW)
                    Case Else
                        VSEK = VSEK + (AJ0W * ((ST2 * BW) + NW))
                        VDPK = VDPK + (FMJ1W * ((-ST3 * BW) - NW))
                        RSEK = RSEK + (AJ0W * (((ST1 + 0.5) * BW) - (0.5 * NW)))
                End Select
                ' Once a point with D exactly 0 is met, KSW5 = 2 skips the growing terms for every
                ' later point at this depth; NAB records the interval where that happened.
                Select Case KSW5
                    Case 2
                        GoTo 4
                End Select
                BMB1 = CDAB(LAY, J + 3)
                Select Case Math.Sign(BMB1)
                    Case 0
                        KSW5 = 2
                        NAB = NBZC
                        GoTo 4
                End Select
                BMIP1 = FM * (CDAB(LAY, J + 2) + (BMB1 * WZ)) * FKKX
                BW1 = BMB1 * FKKX
                Select Case KSW3
                    Case 1
                        VSEK = VSEK + (AJ2W * ((ST2 * BW1) - BMIP1))
                        SSEK = SSEK + (FM * AJ1W * ((ST1 * BW1) + BMIP1))
                        RDPK = RDPK + (AJ1W * (BW1 + BMIP1))
                        VDPK = VDPK + (AJ0W * ((ST3 * BW1) - BMIP1))
                        RSEK = RSEK + (AJ2W * ((ST4 * BW1) + BMIP1))
                        TSEK = TSEK + (AJ2W * BW1)
                    Case Else
                        VSEK = VSEK + (AJ0W * ((ST2 * BW1) - BMIP1))
                        VDPK = VDPK + (FMJ1W * ((ST3 * BW1) - BMIP1))
                        RSEK = RSEK + (AJ0W * (((ST1 + 0.5) * BW1) + (0.5 * BMIP1)))
                End Select
4:
            Next M
            ' GP(L) − GP(L−3) spans the outer offsets, 2 × 0.4306 = G times the interval length,
            ' so FAKTOR is the interval length in m. Example: the first interval has length 1, so
            ' with WRL = 150 FAKTOR = 1/150.
            FAKTOR = (GP(L) - GP(L - 3)) / (G * WRL)
            VSE = VSE + (VSEK * FAKTOR)
            VDP = VDP + (VDPK * FAKTOR)
            Select Case KSW3
                Case 1
                    SSE = SSE + (SSEK * FAKTOR)
                    RDP = RDP + (RDPK * FAKTOR)
                    ' Off axis, the radial-displacement sum divided by WR enters both horizontal
                    ' stresses with opposite signs; on axis both equal RSE.
                    RSE = RSE + (FAKTOR * (RSEK - (RDPK / WR)))
                    TSE = TSE + (FAKTOR * ((ST1 * TSEK) + (RDPK / WR)))
                Case Else
                    RSE = RSE + (RSEK * FAKTOR)
                    TSE = RSE
            End Select
            ' PRIL is this interval's vertical-stress contribution times 2·RL, less TST2. The
            ' first NTSI − 1 intervals only fill TRESS; after that the buffer shifts left while
            ' keeping the largest of the last NTSI values, and integration stops with IND 2 once
            ' that value is not positive. Example with NTEST 4: intervals 1 to 4 fill TRESS, and
            ' each test from interval 5 on covers five consecutive intervals.
            PRIL = (Math.Abs(2 * VSEK * RL * FAKTOR)) - TST2
            Select Case Math.Sign(ITS - NTSI)
                Case -1
                    TRESS(ITS) = PRIL
                    ITS = ITS + 1
                    GoTo 1
            End Select
            TRESS(NTSI) = PRIL
            For M = 1 To NTEST
                Select Case Math.Sign(PRIL - TRESS(M))
                    Case -1
                        PRIL = TRESS(M)
                End Select
                TRESS(M) = TRESS(M + 1)
            Next M
            Select Case Math.Sign(PRIL)
                Case -1, 0
                    IND = 2
                    Exit Sub
            End Select
1:
            Select Case KSW6
                Case 2
                    IND = 3
                    Exit Sub
            End Select
        Next K
        ' All NBZ intervals ran without the convergence test or the cutoff stopping the loop.
        IND = 1
    End Sub
    ''' <summary>
    ''' Scales ELSA8's sums by RLP, and the two displacements also by (1+ν)/E of the layer, then
    ''' files them under the current sorted distance NRC and depth NZC in ANS.
    ''' </summary>
    Private Sub ELSA9()
        Dim PILAM(6) As Double
        PILAM(1) = RSE * RLP
        PILAM(2) = TSE * RLP
        PILAM(3) = VSE * RLP
        PILAM(4) = SSE * RLP
        PILAM(5) = ((1 + V(LAY)) / E(LAY)) * RDP * RLP
        PILAM(6) = ((1 + V(LAY)) / E(LAY)) * VDP * RLP
        ANS(1, NRC, NZC) = PILAM(1)
        ANS(2, NRC, NZC) = PILAM(2)
        ANS(3, NRC, NZC) = PILAM(3)
        ANS(4, NRC, NZC) = PILAM(4)
        ANS(5, NRC, NZC) = PILAM(5)
        ANS(6, NRC, NZC) = PILAM(6)
    End Sub
    ''' <summary>
    ''' For each depth and point, superposes every load's axisymmetric results from ANS, rotated
    ''' into x and y by the direction from the load centre. It then gets principal stresses from
    ''' ELSA10 and strains by Hooke's law, using that depth's layer E and ν, and copies everything
    ''' into the m arrays.
    ''' </summary>
    Private Sub ELSA11(ByVal SFLAG As Byte, ByVal FOUT As Byte)
        Dim STH(6) As Double
        Dim A As Double
        Dim L As Integer
        Dim SM(3, 3) As Double
        Dim VEC(3, 3) As Double
        Dim PV(3) As Double
        Dim CT(3, 9) As String
        Dim CL(3, 9) As String
        Dim K As Integer
        Dim I As Integer
        Dim JREF As Integer
        Dim J As Integer
        Dim Temp As Double
        Dim X(14) As String
        Dim EMOD As Double
        Dim XNU As Double
        Dim CON2 As Double
        Dim FL(9, 3, 10) As Double
        Dim XC As Double
        Dim YC As Double
        Dim GOS As Double
        Dim GOSS As Double
        Dim COS As Double
        Dim COSS As Double
        Dim GamaXY As Double
        CT(1, 1) = "NORMAL STR"
        CT(1, 2) = "ESSES"
        CT(1, 3) = ""
        CT(1, 4) = "SHEAR STRE"
        CT(1, 5) = "SSES"
        CT(1, 6) = ""
        CT(1, 7) = "PRINCIPAL"
        CT(1, 8) = "STRESSES"
        CT(1, 9) = " '"
        CT(2, 1) = "PRINCIPAL "
        CT(2, 2) = "SHEAR STRE"
        CT(2, 3) = "SSES"
        CT(2, 4) = "DISPLACEME"
        CT(2, 5) = "NTS"
        CT(2, 6) = " "
        CT(2, 7) = "NORMAL STR"
        CT(2, 8) = "AINS"
        CT(2, 9) = " "
        CT(3, 1) = "SHEAR STRA"
        CT(3, 2) = "INS"
        CT(3, 3) = " "
        CT(3, 4) = "PRINCIPAL "
        CT(3, 5) = "STRAINS"
        CT(3, 6) = " "
        CT(3, 7) = "PRINCIPAL "
        CT(3, 8) = "SHEAR STRA"
        CT(3, 9) = "INS"
        CL(1, 1) = "SXX"
        CL(1, 2) = "SYY"
        CL(1, 3) = "SZZ"
        CL(1, 4) = "SXY"
        CL(1, 5) = "SXZ"
        CL(1, 6) = "SYZ"
        CL(1, 7) = "PS 1"
        CL(1, 8) = "PS 2"
        CL(1, 9) = "PS 3"
        CL(2, 1) = "PSS 1"
        CL(2, 2) = "PSS 2"
        CL(2, 3) = "PSS 3"
        CL(2, 4) = "UX"
        CL(2, 5) = "UY"
        CL(2, 6) = "UZ"
        CL(2, 7) = "EXX"
        CL(2, 8) = "EYY"
        CL(2, 9) = "EZZ"
        CL(3, 1) = "EXY"
        CL(3, 2) = "EXZ"
        CL(3, 3) = "EYZ"
        CL(3, 4) = "PE 1"
        CL(3, 5) = "PE 2"
        CL(3, 6) = "PE 3"
        CL(3, 7) = "PSE 1"
        CL(3, 8) = "PSE 2"
        CL(3, 9) = "PSE 3"
        ' NZ is the field, which ELSAI may have lowered for a rigid base; CON2 = 2(1+ν)/E converts
        ' a shear stress to an engineering shear strain.
        For NZC = 1 To NZ
            LAY = LAYZ(NZC)
            EMOD = E(LAY)
            XNU = V(LAY)
            CON2 = (2 * (1 + XNU)) / EMOD
            For I = 1 To 9
                For JREF = 1 To 3
                    For J = 1 To NXY
                        ASS(I, JREF, J) = 0
                    Next J
                Next JREF
            Next I
            ' K follows the same point-major order as ELSAI's distance list, so IXR(K) finds this
            ' pair's sorted distance.
            K = 1
            For J = 1 To NXY
                XC = XP(J)
                YC = YP(J)
                For L = 1 To NLD
                    I = IXR(K)
                    For JREF = 1 To 6
                        STH(JREF) = ANS(JREF, I, NZC)
                    Next JREF
                    A = R(I)
                    ' Within 0.001 of a load centre the direction is undefined: the radial and
                    ' tangential values are added as x and y, and the shear and the horizontal
                    ' displacement go wholly to x.
                    Select Case Math.Sign(A - 0.001)
                        Case -1, 0
                            GoTo 55
                    End Select
                    ' Direction cosines from load to point: σxx = c²σr + s²σt, σyy = c²σt + s²σr,
                    ' τxy = cs(σr − σt), τxz = cτ, τyz = sτ, ux = c·ur, uy = s·ur. Example: a
                    ' point straight along +y from the load has c = 0 and s = 1, so σxx takes σt
                    ' and σyy takes σr.
                    GOS = (YC - YL(L)) / A
                    GOSS = GOS ^ 2
                    COS = (XC - XL(L)) / A
                    COSS = COS ^ 2
                    ASS(1, 1, J) = ASS(1, 1, J) + (COSS * STH(1)) + (GOSS * STH(2))
                    ASS(1, 2, J) = ASS(1, 2, J) + (COSS * STH(2)) + (GOSS * STH(1))
                    ASS(1, 3, J) = ASS(1, 3, J) + STH(3)
                    ASS(2, 1, J) = ASS(2, 1, J) + COS * GOS * (STH(1) - STH(2))
                    ASS(2, 2, J) = ASS(2, 2, J) + (COS * STH(4))
                    ASS(2, 3, J) = ASS(2, 3, J) + (GOS * STH(4))
                    ASS(5, 1, J) = ASS(5, 1, J) + (COS * STH(5))
                    ASS(5, 2, J) = ASS(5, 2, J) + (GOS * STH(5))
                    ASS(5, 3, J) = ASS(5, 3, J) + (STH(6))
                    GoTo 54
55:
                    ASS(1, 1, J) = ASS(1, 1, J) + STH(1)
                    ASS(1, 2, J) = ASS(1, 2, J) + STH(2)
                    ASS(1, 3, J) = ASS(1, 3, J) + STH(3)
                    ASS(2, 2, J) = ASS(2, 2, J) + STH(4)
                    ASS(5, 1, J) = ASS(5, 1, J) + STH(5)
                    ASS(5, 3, J) = ASS(5, 3, J) + STH(6)
54:
                    K = K + 1
                Next L
                ' The stress tensor is symmetric; ELSA10 changes SM in place because an array
                ' passed ByVal still shares its elements, and it leaves the eigenvalues on the
                ' diagonal.
                For I = 1 To 3
                    SM(I, I) = ASS(1, I, J)
                Next I
                SM(1, 2) = ASS(2, 1, J)
                SM(1, 3) = ASS(2, 2, J)
                SM(2, 3) = ASS(2, 3, J)
                SM(2, 1) = SM(1, 2)
                SM(3, 1) = SM(1, 3)
                SM(3, 2) = SM(2, 3)
                ELSA10(SM, VEC, 3, 0)
                For I = 1 To 3
                    PV(I) = SM(I, I)
                Next I
                ' Sorts PV descending, so PV(1) is the largest principal stress.
                For I = 1 To 2
                    For JREF = I + 1 To 3
                        Select Case Math.Sign(PV(I) - PV(JREF))
                            Case -1
                                Temp = PV(I)
                                PV(I) = PV(JREF)
                                PV(JREF) = Temp
                        End Select
                    Next JREF
                Next I
                ASS(3, 1, J) = PV(1)
                ASS(3, 2, J) = PV(2)
                ASS(3, 3, J) = PV(3)
                ' Principal shear stresses are half the differences; the normal strains below
                ' follow Hooke's law per axis, and the shear strains are CON2 times the shear
                ' stresses.
                ASS(4, 1, J) = 0.5 * (PV(1) - PV(3))
                ASS(4, 2, J) = 0.5 * (PV(1) - PV(2))
                ASS(4, 3, J) = 0.5 * (PV(2) - PV(3))
                ASS(6, 1, J) = (ASS(1, 1, J) - XNU * (ASS(1, 2, J) + ASS(1, 3, J))) / EMOD
                ASS(6, 2, J) = (ASS(1, 2, J) - XNU * (ASS(1, 1, J) + ASS(1, 3, J))) / EMOD
                ASS(6, 3, J) = (ASS(1, 3, J) - XNU * (ASS(1, 1, J) + ASS(1, 2, J))) / EMOD
                ASS(7, 1, J) = CON2 * ASS(2, 1, J)
                ASS(7, 2, J) = CON2 * ASS(2, 2, J)
                ASS(7, 3, J) = CON2 * ASS(2, 3, J)
                ASS(8, 1, J) = (PV(1) - XNU * (PV(2) + PV(3))) / EMOD
                ASS(8, 2, J) = (PV(2) - XNU * (PV(1) + PV(3))) / EMOD
                ASS(8, 3, J) = (PV(3) - XNU * (PV(1) + PV(2))) / EMOD
                ASS(9, 1, J) = CON2 * ASS(4, 1, J)
                ASS(9, 2, J) = CON2 * ASS(4, 2, J)
                ASS(9, 3, J) = CON2 * ASS(4, 3, J)
                ' ASS(10,1) is half of smallest minus largest principal stress, ASS(10,2) their
                ' mean, and ASS(10,3) the root of the summed squared differences divided by 3.
                ASS(10, 1, J) = (ASS(3, 3, J) - ASS(3, 1, J)) / 2
                ASS(10, 2, J) = (ASS(3, 1, J) + ASS(3, 2, J) + ASS(3, 3, J)) / 3
                ASS(10, 3, J) = ((((((ASS(3, 3, J) - ASS(3, 2, J)) ^ 2 + (ASS(3, 2, J) - ASS(3, 1, J)) ^ 2) + (ASS(3, 1, J) - ASS(3, 3, J)) ^ 2) ^ 0.5))) / 3
                ' Both unit branches are identical. linearAnalysis refuses any other unit. UNIT here
                ' is the public field, not the parameter of linearAnalysis.
                Select Case UNIT
                    Case "Imperical"
                        mXstress(J, NZC) = ASS(1, 1, J)
                        mYstress(J, NZC) = ASS(1, 2, J)
                        mZstress(J, NZC) = ASS(1, 3, J)
                        mXYStress(J, NZC) = ASS(2, 1, J)
                        mXZStress(J, NZC) = ASS(2, 2, J)
                        mYZStress(J, NZC) = ASS(2, 3, J)
                        ' Prin1 takes ASS(3,3), the smallest algebraic principal stress, and Prin3
                        ' the largest; the principal strains are reversed the same way, while the
                        ' principal shear values keep ASS order.
                        mPrin1Stress(J, NZC) = ASS(3, 3, J)
                        mPrin2Stress(J, NZC) = ASS(3, 2, J)
                        mPrin3Stress(J, NZC) = ASS(3, 1, J)
                        mPrin1SStress(J, NZC) = ASS(4, 1, J)
                        mPrin2SStress(J, NZC) = ASS(4, 2, J)
                        mPrin3SStress(J, NZC) = ASS(4, 3, J)
                        mXDefl(J, NZC) = ASS(5, 1, J)
                        mYDefl(J, NZC) = ASS(5, 2, J)
                        mZDefl(J, NZC) = ASS(5, 3, J)
                        mXStrain(J, NZC) = ASS(6, 1, J)
                        mYStrain(J, NZC) = ASS(6, 2, J)
                        mZStrain(J, NZC) = ASS(6, 3, J)
                        mXYStrain(J, NZC) = ASS(7, 1, J)
                        mXZStrain(J, NZC) = ASS(7, 2, J)
                        mYZStrain(J, NZC) = ASS(7, 3, J)
                        mPrin1Strain(J, NZC) = ASS(8, 3, J)
                        mPrin2Strain(J, NZC) = ASS(8, 2, J)
                        mPrin3Strain(J, NZC) = ASS(8, 1, J)
                        mPrin1SStrain(J, NZC) = ASS(9, 1, J)
                        mPrin2SStrain(J, NZC) = ASS(9, 2, J)
                        mPrin3SStrain(J, NZC) = ASS(9, 3, J)
                        mMaxshearStress(J, NZC) = ASS(10, 1, J)
                        mNormalOctaStress(J, NZC) = ASS(10, 2, J)
                        mShearOctaStress(J, NZC) = ASS(10, 3, J)
                        ' GamaXY equals CON2·ASS(2,1,J), the engineering shear strain stored in
                        ' mXYStrain; the principal strain takes half of it.
                        GamaXY = (2 * (1 + XNU) * mXYStress(J, NZC)) / EMOD
                        ' The larger principal strain of the in-plane x–y strain state: the mean
                        ' of εx and εy plus √(((εx − εy)/2)² + (γ/2)²).
                        mHPTS(J, NZC) = (((mXStrain(J, NZC) + mYStrain(J, NZC)) / 2) + ((((mXStrain(J, NZC) - mYStrain(J, NZC)) / 2) ^ 2 + ((GamaXY / 2) ^ 2)) ^ 0.5))
                    Case "SI"
                        mXstress(J, NZC) = ASS(1, 1, J)
                        mYstress(J, NZC) = ASS(1, 2, J)
                        mZstress(J, NZC) = ASS(1, 3, J)
                        mXYStress(J, NZC) = ASS(2, 1, J)
                        mXZStress(J, NZC) = ASS(2, 2, J)
                        mYZStress(J, NZC) = ASS(2, 3, J)
                        mPrin1Stress(J, NZC) = ASS(3, 3, J)
                        mPrin2Stress(J, NZC) = ASS(3, 2, J)
                        mPrin3Stress(J, NZC) = ASS(3, 1, J)
                        mPrin1SStress(J, NZC) = ASS(4, 1, J)
                        mPrin2SStress(J, NZC) = ASS(4, 2, J)
                        mPrin3SStress(J, NZC) = ASS(4, 3, J)
                        mXDefl(J, NZC) = ASS(5, 1, J)
                        mYDefl(J, NZC) = ASS(5, 2, J)
                        mZDefl(J, NZC) = ASS(5, 3, J)
                        mXStrain(J, NZC) = ASS(6, 1, J)
                        mYStrain(J, NZC) = ASS(6, 2, J)
                        mZStrain(J, NZC) = ASS(6, 3, J)
                        mXYStrain(J, NZC) = ASS(7, 1, J)
                        mXZStrain(J, NZC) = ASS(7, 2, J)
                        mYZStrain(J, NZC) = ASS(7, 3, J)
                        mPrin1Strain(J, NZC) = ASS(8, 3, J)
                        mPrin2Strain(J, NZC) = ASS(8, 2, J)
                        mPrin3Strain(J, NZC) = ASS(8, 1, J)
                        mPrin1SStrain(J, NZC) = ASS(9, 1, J)
                        mPrin2SStrain(J, NZC) = ASS(9, 2, J)
                        mPrin3SStrain(J, NZC) = ASS(9, 3, J)
                        mMaxshearStress(J, NZC) = ASS(10, 1, J)
                        mNormalOctaStress(J, NZC) = ASS(10, 2, J)
                        mShearOctaStress(J, NZC) = ASS(10, 3, J)
                        GamaXY = (2 * (1 + XNU) * mXYStress(J, NZC)) / EMOD
                        mHPTS(J, NZC) = (((mXStrain(J, NZC) + mYStrain(J, NZC)) / 2) + ((((mXStrain(J, NZC) - mYStrain(J, NZC)) / 2) ^ 2 + ((GamaXY / 2) ^ 2)) ^ 0.5))
                End Select
            Next J
            Select Case SFLAG
                Case 2
                    I = Int(NZC)
                Case Else
            End Select
        Next NZC
    End Sub
    ''' <summary>
    ''' Diagonalizes the symmetric N×N matrix H by repeated Jacobi rotations; N may not exceed 3,
    ''' the size of Y and INDEX. Each pass finds the largest off-diagonal element, stops once it is
    ''' at most 1e−12/N, and otherwise rotates rows and columns IM and IQ to zero it, leaving the
    ''' eigenvalues on H's diagonal. U is set to identity only when IVEC = 1 and rotated only when
    ''' IVEC ≥ 1; ELSA11 passes 0.
    ''' </summary>
    Private Sub ELSA10(ByVal H(,) As Double, ByVal U(,) As Double, ByVal N As Integer, ByVal IVEC As Integer)
        Dim Y(3) As Double
        Dim INDEX(3) As Integer
        Dim RN As Double
        Dim SN As Double
        Dim C As Double
        Dim T As Double
        Dim G As Double
        Dim HT As Double
        Dim X As Double
        Dim XX As Double
        Dim YY As Double
        Dim ZZ As Double
        Dim TA As Double
        Dim IP As Integer
        Dim IQ As Integer
        Dim I As Integer
        Dim J As Integer
        Dim JM As Integer
        Dim JP As Integer
        Dim IM As Integer
        RN = N
        JM = N - 1
        Select Case Math.Sign(IVEC - 1)
            Case -1, 1
                GoTo 2
        End Select
        For I = 1 To N
            For J = 1 To N
                Select Case Math.Sign(I - J)
                    Case 0
                        U(I, J) = 1
                    Case Else
                        U(I, J) = 0
                End Select
            Next J
        Next I
2:
        ' Y(I) is the largest |H(I,J)| right of the diagonal in row I, with ties going to the
        ' later column.
        For I = 1 To JM
            Y(I) = 0
            JP = I + 1
            For J = JP To N
                Select Case Math.Sign(Y(I) - Math.Abs(H(I, J)))
                    Case -1, 0
                        Y(I) = Math.Abs(H(I, J))
                        INDEX(I) = J
                End Select
            Next J
        Next I
        ' The row with the largest Y wins, and on ties the earlier row stays.
        For IP = 1 To JM
            Select Case Math.Sign(IP - 1)
                Case -1, 0
                    GoTo 13
            End Select
            Select Case Math.Sign(X - Y(IP))
                Case 0, 1
                    GoTo 14
            End Select
13:
            X = Y(IP)
            IM = IP
            IQ = INDEX(IP)
14:
        Next IP
        Select Case Math.Sign(X - (1.0E-12 / RN))
            Case -1, 0
                Exit Sub
        End Select
        ' TA is the tangent of the angle that zeroes H(IM,IQ), with the sign of T; its form keeps
        ' |TA| ≤ 1. Example: T = 0 and G = 2 give TA = 1, C = SN = 1/√2.
        T = H(IM, IM) - H(IQ, IQ)
        G = 2 * H(IM, IQ)
        TA = G / (Math.Abs(T) + Math.Sqrt(T * T + G * G))
        Select Case Math.Sign(T)
            Case -1
                TA = -TA
        End Select
        C = 1 / Math.Sqrt(1 + TA * TA)
        SN = TA * C
        XX = H(IM, IM)
        YY = H(IQ, IQ)
        ZZ = H(IM, IQ)
        For I = 1 To N
            G = H(I, IM)
            H(I, IM) = H(I, IM) * C + H(I, IQ) * SN
            H(I, IQ) = H(I, IQ) * C - G * SN
            H(IM, I) = H(I, IM)
            H(IQ, I) = H(I, IQ)
        Next I
        H(IM, IQ) = 0
        H(IQ, IM) = 0
        G = ZZ * TA
        ' The diagonal update uses ZZ, the old H(IM,IQ), rather than the rotated rows; control
        ' then returns to 2 to search again.
        H(IM, IM) = XX + G
        H(IQ, IQ) = YY - G
        Select Case Math.Sign(IVEC)
            Case -1, 0
                GoTo 2
        End Select
        For I = 1 To N
            HT = U(I, IM)
            U(I, IM) = U(I, IM) * C + U(I, IQ) * SN
            U(I, IQ) = U(I, IQ) * C - HT * SN
        Next I
        GoTo 2
    End Sub
    ''' <summary>
    ''' Each property returns one stored result for point XYN and depth ZN, both 1-based as given to
    ''' linearAnalysis. The arrays are Nothing until a run passes validation, so reading earlier
    ''' throws a NullReferenceException, and an index beyond the last run's NXY or NZ throws an
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property Xstress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Xstress = mXstress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Ystress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Ystress = mYstress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Zstress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Zstress = mZstress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Xstrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Xstrain = mXStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Ystrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Ystrain = mYStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Zstrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Zstrain = mZStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property XZstress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            XZstress = mXZStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property YZstress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            YZstress = mYZStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property XYstress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            XYstress = mXYStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property XZStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            XZStrain = mXZStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property YZStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            YZStrain = mYZStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property XYStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            XYStrain = mXYStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property XDefl(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            XDefl = mXDefl(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property YDefl(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            YDefl = mYDefl(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property ZDefl(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            ZDefl = mZDefl(XYN, ZN)
        End Get
    End Property

    Public ReadOnly Property Prin1Stress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin1Stress = mPrin1Stress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin2Stress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin2Stress = mPrin2Stress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin3Stress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin3Stress = mPrin3Stress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin1SStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin1SStress = mPrin1SStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin2SStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin2SStress = mPrin2SStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin3SStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin3SStress = mPrin3SStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin1Strain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin1Strain = mPrin1Strain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin2Strain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin2Strain = mPrin2Strain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin3Strain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin3Strain = mPrin3Strain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin1SStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin1SStrain = mPrin1SStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin2SStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin2SStrain = mPrin2SStrain(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property Prin3SStrain(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            Prin3SStrain = mPrin3SStrain(XYN, ZN)
        End Get
    End Property
    ''' <summary>
    ''' Half of the smallest minus the largest principal stress, so this value is never positive.
    ''' </summary>
    Public ReadOnly Property MaxshearStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            MaxshearStress = mMaxshearStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property NormalOctaStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            NormalOctaStress = mNormalOctaStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property ShearOctaStress(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            ShearOctaStress = mShearOctaStress(XYN, ZN)
        End Get
    End Property
    Public ReadOnly Property HPTS(ByVal XYN As Integer, ByVal ZN As Integer) As Double
        Get
            HPTS = mHPTS(XYN, ZN)
        End Get
    End Property
End Class
