''' <summary>
''' Sets up a small two-bar, three-node truss and solves it by a geometrically nonlinear
''' Newton-style iteration in which bars carry only tension. RunAnalysis fills 1-based node,
''' connectivity, load and support arrays, then repeatedly calls AssembleStiffnessMatrix for the
''' tangent stiffness and internal forces, ApplyFixedDofs, SolveLinearSystem, ComputeBarDeformations
''' and UpdateBarForces. Global DOFs are numbered so that node n owns x DOF 2n-1 and y DOF 2n.
''' Arrays are passed ByVal, but arrays are reference types, so every helper writes straight into
''' the caller's arrays. FormatFixedWidth is a separate text helper.
''' </summary>
Module TrussAnalysis

    ''' <summary>
    ''' Prestress force per element, indexed from 1, copied into PreForce by InitializeState at the
    ''' start of each RunAnalysis. It must be set before RunAnalysis is called.
    ''' </summary>
    Public ElementPrestress(100) As Object

    Private NN As Integer = 12
    Private NE As Integer = 6

    'Node, load in x dir, load in y dir
    Private LoadTable(300, 3) As Object
    'Node, fixed in x dir, fixed in y dir
    Private SupportTable(300, 3) As Object

    ''' <summary>
    ''' All working arrays are local and 1-based, with index 0 unused. Their sizes cap the model at
    ''' roughly 100 DOFs, which is the size of RigK.
    ''' </summary>
    Public Sub RunAnalysis()
        Dim XNode(300) As Object
        Dim YNode(300) As Object
        Dim ICONN(200) As Object
        Dim JCONN(200) As Object
        Dim ifixedG(600) As Object
        Dim T11(200) As Object
        Dim T12(200) As Object
        Dim T21(200) As Object
        Dim T22(200) As Object
        Dim BarLength(200) As Object
        Dim moduluse(200) As Object
        Dim FG(300) As Object
        Dim RigK(100, 100) As Object
        Dim DU(200) As Object
        Dim DV(200) As Object
        Dim Extension(200) As Object
        Dim AxialForce(200) As Object
        Dim InternalForce(300) As Object
        Dim PreForce(200) As Object
        Dim Residual(300) As Object
        Dim DeltaDisp(300) As Object
        Dim Disp(300) As Object
        Dim Perm(100) As Object
        Dim XNew(300) As Object
        Dim YNew(300) As Object
        Dim nc As Integer
        Dim lq As Integer
        Dim n1 As Integer
        Dim m1 As Integer
        Dim ms As Integer
        Dim tt As Integer
        Dim tolerance As Double = 0.001
        Dim Norm As Double
        Dim error1 As Double
        Dim L1 As Double
        Dim zeroModulus As Double
        Dim a1, lg, i, we, ee As Integer
        Dim pos As Integer

        NN = 12
        NE = 6

        ModelAndAnalysis.Model.AddMaterial(TextDecoder.DecodeString(-1800170140), 100, 200, 300)
        ModelAndAnalysis.Model.AddSection(TextDecoder.DecodeString(-1800170127), 1, 2)
        'Nodes:
        ModelAndAnalysis.Model.AddNode(0, 0)
        ModelAndAnalysis.Model.AddNode(5, 3)
        ModelAndAnalysis.Model.AddNode(10, 0)

        'Elements:

        ModelAndAnalysis.Model.AddElement(1, 1, 1, 2)
        ModelAndAnalysis.Model.AddElement(1, 1, 2, 3)
        ModelAndAnalysis.Model.NumELEMENTS = 2

        ' Node numbers count from 1 because they index XNode and YNode directly.
        ModelAndAnalysis.Model.Element(0).NodeI = 1
        ModelAndAnalysis.Model.Element(0).NodeJ = 2

        ModelAndAnalysis.Model.Element(1).NodeI = 2
        ModelAndAnalysis.Model.Element(1).NodeJ = 3


        'Loads:
        ModelAndAnalysis.Model.NodalLoad(1).FY.GivenValue = -10

        'Boundary Conditions:

        ModelAndAnalysis.Model.Constraint(0).DXCon = True
        ModelAndAnalysis.Model.Constraint(0).DYCon = True

        ModelAndAnalysis.Model.Constraint(2).DXCon = True
        ModelAndAnalysis.Model.Constraint(2).DYCon = True

        ''FEM CALCULATIONS
        ''=================
        LoadTable(1, 1) = 2
        LoadTable(1, 2) = 0 'Load in x dir
        LoadTable(1, 3) = -10

        SupportTable(1, 1) = 1
        SupportTable(1, 2) = 1
        SupportTable(1, 3) = 1
        SupportTable(2, 1) = 3
        SupportTable(2, 2) = 1
        SupportTable(2, 3) = 1
        tt = 0
        error1 = 0

        n1 = ModelAndAnalysis.Model.NodeCount()
        m1 = ModelAndAnalysis.Model.NumELEMENTS
        ' nc and lq decide how many rows of LoadTable and SupportTable are read below. Those
        ' tables therefore need at least that many filled rows, starting at row 1.
        nc = ModelAndAnalysis.Model.CountNodesWithLoad()
        lq = ModelAndAnalysis.Model.CountConstrainedNodes()

        ' ASSEMBLY PHASE

        ms = n1 * 2
        ' XNode and YNode are indexed by node number from 1, which ICONN and JCONN use directly.
        For a1 = 1 To n1
            XNode(a1) = ModelAndAnalysis.Model.Node(a1 - 1).X.GivenValue
            YNode(a1) = ModelAndAnalysis.Model.Node(a1 - 1).Y.GivenValue
        Next

        For lg = 1 To m1
            ICONN(lg) = ModelAndAnalysis.Model.Element(lg - 1).NodeI
            JCONN(lg) = ModelAndAnalysis.Model.Element(lg - 1).NodeJ
            ' Every bar starts with the same stiffness of 50000. The nonlinear loop later sets it
            ' to zero for any bar found in compression.
            moduluse(lg) = 5000.0 * 10.0
        Next lg

        ' SORTING LOAD CONDITIONS
        '=========================================
        For i = 1 To ms

            FG(i) = 0

        Next i

        For we = 1 To nc
            ' For example, the load on node 2 gives pos = (2-1)*2+1 = 3, so FG(3) holds the x load
            ' 0 and FG(4) holds the y load -10.
            pos = (CInt(LoadTable(we, 1)) - 1) * 2 + 1
            FG(pos) = LoadTable(we, 2)
            FG(pos + 1) = LoadTable(we, 3)
        Next we

        'SORTING BOUNDARY CONDS
        '=====================
        For i = 1 To ms

            ifixedG(i) = 0

        Next i

        For ee = 1 To lq
            ' Only a value of exactly 1 marks a DOF as fixed in ApplyFixedDofs.
            pos = (CInt(SupportTable(ee, 1)) - 1) * 2 + 1

            ' A support row copies its x and y flags to the node's two DOFs. DOFs without a row
            ' keep 0 and stay free.
            ifixedG(pos) = SupportTable(ee, 2)
            ifixedG(pos + 1) = SupportTable(ee, 3)

        Next ee

        ' Geometry must be computed first, because InitializeState and UpdateBarForces divide by
        ' BarLength. With all displacements zero, this first UpdateBarForces gives Extension 0 and
        ' AxialForce equal to PreForce, which is what the first assembly needs.
        ComputeBarGeometry(n1, m1, XNode, YNode, ICONN, JCONN, T11, T12, T21, T22, BarLength)
        InitializeState(m1, DU, DV, PreForce, ms, Disp)
        UpdateBarForces(m1, BarLength, DU, DV, Extension, PreForce, AxialForce, moduluse)

        'NONLINEAR LOOP
        Do

            tt += 1

            ' The tangent matrix and internal forces are rebuilt each pass from the latest DU, DV,
            ' Extension, AxialForce and moduli, so each solve is a Newton step about the current
            ' state.
            AssembleStiffnessMatrix(RigK, m1, ICONN, JCONN, T11, T12, T21, T22, BarLength, DU, DV, Extension, AxialForce, moduluse, InternalForce, ms)

            For i = 1 To ms
                ' The residual is the out-of-balance force: applied load minus the forces the bars
                ' currently exert on the nodes.
                Residual(i) = FG(i) - InternalForce(i)
            Next i

            'solver route
            '=============================
            ApplyFixedDofs(ms, RigK, Residual, Disp, ifixedG)
            ' The solver overwrites RigK and Residual, which is harmless because both are rebuilt
            ' next pass. DeltaDisp receives the increment, and for a fixed DOF that increment
            ' equals its current Disp, which starts and stays at zero.
            SolveLinearSystem(ms, RigK, Residual, DeltaDisp, Perm)

            For i = 1 To ms
                Disp(i) = Disp(i) + DeltaDisp(i)
            Next i

            ComputeBarDeformations(m1, DU, DV, T11, T12, T21, T22, Disp, ms, ICONN, JCONN)
            UpdateBarForces(m1, BarLength, DU, DV, Extension, PreForce, AxialForce, moduluse)

            'SUM up
            L1 = 0
            For i = 1 To ms

                L1 += Disp(i) * Disp(i)
            Next

            ' L1 is the Euclidean norm of the total displacement divided by the DOF count. For ms
            ' = 6 and a norm of 0.3, L1 is 0.05.
            L1 = Math.Sqrt(L1) / ms
            ' Norm becomes the change in L1 relative to the new L1. On the first pass error1 is 0,
            ' so Norm is exactly 1.
            Norm = L1 - error1
            'Measure error
            Norm /= L1
            error1 = L1

            'Members in compression carry no force
            zeroModulus = 0
            ' A compressed bar keeps zero modulus for the rest of the run, because moduluse is
            ' only reset before the loop. With AxialForce also zeroed, the next assembly takes no
            ' geometric stiffness or internal force from that bar. UpdateBarForces then gives it
            ' just its PreForce.
            For a1 = 1 To m1
                If AxialForce(a1) < 0 Then
                    moduluse(a1) = zeroModulus
                    AxialForce(a1) = 0
                End If
            Next a1

            ' The convergence test is skipped on the first pass, since Norm is always 1 there.
            If tt = 1 Then
                ComputeDeformedPositions(n1, m1, AxialForce, Disp, ms, PreForce, XNode, YNode, XNew, YNew)
            Else
                ComputeDeformedPositions(n1, m1, AxialForce, Disp, ms, PreForce, XNode, YNode, XNew, YNew)

                ' The loop ends once the relative change falls below the tolerance of 0.001. If L1
                ' and error1 are both zero, Norm is NaN, the comparison fails, and the loop also
                ' ends.
                If Not (Math.Abs(Norm) >= tolerance) Then

                    Exit Do
                End If

            End If

        Loop
        ''End of loop

    End Sub

    ''' <summary>
    ''' Multiplies every entry of the 1-based Rows by Cols block of M by Factor, in place.
    ''' </summary>
    Public Sub ScaleMatrix(ByVal Rows, ByVal Cols, ByVal M, ByVal Factor)
        Dim i, j As Object

        For i = 1 To Rows
            For j = 1 To Cols
                M(i, j) = Factor * M(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Writes the transpose of M's Rows by Cols block into MT, which must be a different array with
    ''' at least Cols rows.
    ''' </summary>
    Public Sub TransposeMatrix(ByVal Rows, ByVal Cols, ByVal M, ByVal MT)
        Dim i, j As Object

        For i = 1 To Rows
            For j = 1 To Cols
                MT(j, i) = M(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Gives the unit vector along the deformed bar in the bar's original local axes. curLength is
    ''' the deformed length, so Extension must already have been set by UpdateBarForces from the
    ''' same DU and DV.
    ''' </summary>
    Public Sub ComputeDirectionVector(ByVal NumOfElements, ByVal el, ByVal BarLength, ByVal DU, ByVal DV, ByVal Extension, ByVal DirVec)
        Dim curLength As Double = BarLength(el) + Extension(el)

        DirVec(1, 1) = (BarLength(el) + DU(el)) / curLength
        DirVec(1, 2) = DV(el) / curLength
    End Sub

    Public Sub ComputeBarGeometry(ByVal NoOfNodes, ByVal NumOfElements, ByVal XNode, ByVal YNode, ByVal ICONN, ByVal JCONN, ByVal T11, ByVal T12, ByVal T21, ByVal T22, ByVal BarLength)
        Dim el As Object
        Dim dx As Double
        Dim dy As Double

        'COMPUTE LENGTH, COSINE & SINE VALUES
        For el = 1 To NumOfElements
            ' For bar 1, from (0,0) to (5,3): dx = 5, dy = 3 and L = sqrt(34) ≈ 5.831, so T11 ≈
            ' 0.857 and T12 ≈ 0.514. T is the rotation from global axes to the bar's axes.
            dx = XNode(JCONN(el)) - XNode(ICONN(el))
            dy = YNode(JCONN(el)) - YNode(ICONN(el))
            BarLength(el) = Math.Sqrt(dx * dx + dy * dy)
            T11(el) = dx / BarLength(el)
            T12(el) = dy / BarLength(el)
            T21(el) = -T12(el)
            T22(el) = T11(el)
        Next el
    End Sub

    ''' <summary>
    ''' Because (L+DU)² + DV² equals the deformed length squared, this matrix equals Force/Lc times
    ''' (I - d·dᵀ), where d is the direction vector. It is stiffness transverse to the deformed bar,
    ''' proportional to its force.
    ''' </summary>
    Public Sub BuildGeometricStiffness(ByVal NumOfElements, ByVal el, ByVal BarLength, ByVal DU, ByVal DV, ByVal Extension, ByVal Force, ByVal KG)
        Dim denom As Double = BarLength(el) + Extension(el)
        denom = denom * denom * denom

        KG(1, 1) = Force(el) * DV(el) * DV(el) / denom
        KG(1, 2) = -Force(el) * DV(el) * (BarLength(el) + DU(el)) / denom
        KG(2, 1) = KG(1, 2)

        Dim lx As Double = BarLength(el) + DU(el)
        lx *= lx
        KG(2, 2) = Force(el) * lx / denom
    End Sub

    ''' <summary>
    ''' C is zeroed before accumulating, so it must not be the same array as A or B. AddMatrices, by
    ''' contrast, may write into one of its inputs.
    ''' </summary>
    Public Sub MultiplyMatrices(ByVal Rows, ByVal Inner, ByVal Cols, ByVal A, ByVal B, ByVal C)
        Dim i, j, k As Object

        For i = 1 To Rows
            For j = 1 To Cols
                C(i, j) = 0
                For k = 1 To Inner
                    C(i, j) = C(i, j) + A(i, k) * B(k, j)
                Next k
            Next j
        Next i
    End Sub

    Public Sub AddMatrices(ByVal Rows, ByVal Cols, ByVal A, ByVal B, ByVal C)
        Dim i, j As Object

        For i = 1 To Rows
            For j = 1 To Cols
                C(i, j) = A(i, j) + B(i, j)
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Resets the per-element local deformations and the global displacements to zero, and copies
    ''' prestress from ElementPrestress, so each RunAnalysis starts from the undeformed state.
    ''' </summary>
    Public Sub InitializeState(ByVal NumOfElements, ByVal DU, ByVal DV, ByVal PreForce, ByVal NumOfDOF, ByVal Disp)
        Dim i, j As Object

        For i = 1 To NumOfElements
            DU(i) = 0
            DV(i) = 0
            ' Prestress of element i is read from ElementPrestress(i), with elements numbered from 1.
            PreForce(i) = ElementPrestress(i)
        Next i

        For j = 1 To NumOfDOF
            Disp(j) = 0
        Next j
    End Sub

    ''' <summary>
    ''' Solves A·X = B by Gaussian elimination with full pivoting, destroying A and B. Column swaps
    ''' change the order of the unknowns, and Perm records that order so the solution can be put
    ''' back.
    ''' </summary>
    Public Sub SolveLinearSystem(ByVal N, ByVal A, ByVal B, ByVal X, ByVal Perm)
        Dim i As Integer
        Dim row, col As Object
        Dim sum As Double
        Dim backCol, unpermIdx, copyIdx As Object
        Dim factor As Double
        Dim backStep As Object
        Dim p As Integer

        For i = 1 To N
            Perm(i) = i
        Next i

        'FORWARD ELIMINATION
        For i = 1 To N - 1
            ' After this call the pivot row has a unit diagonal, so eliminating below it only
            ' needs the entry A(row, i) as the factor.
            PivotAndNormalize(A, B, N, i, Perm)
            For row = i + 1 To N
                factor = A(row, i)
                ' Columns left of i are already zero in these rows, so elimination starts at
                ' column i.
                For col = i To N
                    A(row, col) = A(row, col) - A(i, col) * factor
                Next col
                B(row) = B(row) - B(i) * factor
            Next row
        Next i

        'BACK SUBSTITUTION
        If A(N, N) = 0 Then Throw New InvalidOperationException("The stiffness matrix is singular.")
        ' The last row is never normalized, because pivoting stops at N-1, so only it needs a
        ' division. The earlier rows have unit diagonals.
        X(N) = B(N) / A(N, N)
        For backStep = 1 To N - 1
            i = N - backStep
            sum = B(i)
            For backCol = i + 1 To N
                sum = sum - X(backCol) * A(i, backCol)
            Next backCol
            X(i) = sum
        Next backStep

        ' Solved value j belongs to the unknown originally in column Perm(j). B is reused as
        ' scratch to scatter the values back before copying to X.
        For unpermIdx = 1 To N
            p = Perm(unpermIdx)
            B(p) = X(unpermIdx)
        Next unpermIdx

        For copyIdx = 1 To N
            X(copyIdx) = B(copyIdx)
        Next copyIdx
    End Sub

    ''' <summary>
    ''' Finds the largest-magnitude entry in the trailing block k..N, swaps it into (k,k) by a row
    ''' and a column exchange, and scales row k and B(k) by the pivot. If the whole block is zero,
    ''' maxVal stays 0, the pivot stays at (k,k), and the zero pivot throws.
    ''' </summary>
    Public Sub PivotAndNormalize(ByVal A, ByVal B, ByVal N, ByVal k, ByVal Perm)
        Dim col, row, i, j, normCol As Object
        Dim tmp As Double
        Dim pivotRow, pivotCol As Integer
        Dim maxVal As Double
        Dim absVal As Double
        Dim pivot As Double
        Dim tmpIndex As Integer

        If k >= N Then Exit Sub

        maxVal = 0
        pivotRow = k
        pivotCol = k

        'FIND THE LARGEST PIVOT
        For i = k To N
            For j = k To N
                absVal = Math.Abs(A(j, i))
                ' The strict comparison keeps the first maximum found, scanning column by column.
                If absVal > maxVal Then
                    maxVal = absVal
                    pivotRow = j
                    pivotCol = i
                End If
            Next j
        Next i

        'SWAP ROWS
        For col = 1 To N
            tmp = A(k, col)
            A(k, col) = A(pivotRow, col)
            A(pivotRow, col) = tmp
        Next col

        tmp = B(k)
        B(k) = B(pivotRow)
        B(pivotRow) = tmp

        'SWAP COLUMNS
        For row = 1 To N
            tmp = A(row, k)
            A(row, k) = A(row, pivotCol)
            A(row, pivotCol) = tmp
        Next row

        tmpIndex = Perm(k)
        Perm(k) = Perm(pivotCol)
        Perm(pivotCol) = tmpIndex

        'NORMALIZE THE PIVOT ROW
        pivot = A(k, k)
        If pivot = 0 Then Throw New InvalidOperationException("The stiffness matrix is singular.")
        For normCol = k To N
            A(k, normCol) = A(k, normCol) / pivot
        Next normCol

        B(k) = B(k) / pivot
    End Sub

    Public Sub BuildEndTransforms(ByVal NumOfElements, ByVal el, ByVal T11, ByVal T12, ByVal T21, ByVal T22, ByVal TI, ByVal TJ)
        TI(1, 1) = -T11(el)
        TI(1, 2) = -T12(el)
        TI(2, 1) = -T21(el)
        TI(2, 2) = -T22(el)

        TJ(1, 1) = T11(el)
        TJ(1, 2) = T12(el)
        TJ(2, 1) = T21(el)
        TJ(2, 2) = T22(el)
    End Sub

    Public Sub ComputeBarDeformations(ByVal NumOfElements, ByVal DU, ByVal DV, ByVal T11, ByVal T12, ByVal T21, ByVal T22, ByVal Disp, ByVal NumOfDOF, ByVal ICONN, ByVal JCONN)
        Dim el As Object
        Dim u1, u2, v1, v2 As Double
        Dim i1, j1 As Integer

        For el = 1 To NumOfElements
            'CONVERT TO GLOBAL VECTOR
            i1 = (ICONN(el) - 1) * 2 + 1
            j1 = (JCONN(el) - 1) * 2 + 1
            u1 = Disp(i1)
            v1 = Disp(i1 + 1)
            u2 = Disp(j1)
            v2 = Disp(j1 + 1)
            ' DU is the relative displacement along the bar's original axis and DV is the relative
            ' displacement across it. Both are later used to measure the deformed length exactly,
            ' with no small-rotation shortcut.
            DU(el) = T11(el) * (u2 - u1) + T12(el) * (v2 - v1)
            DV(el) = T21(el) * (u2 - u1) + T22(el) * (v2 - v1)
        Next el
    End Sub

    ''' <summary>
    ''' XNew and YNew are the deformed positions. XNode and YNode keep the undeformed coordinates, so
    ''' lengths are always measured from the original geometry.
    ''' </summary>
    Public Sub ComputeDeformedPositions(ByVal NoOfNodes, ByVal NumOfElements, ByVal Force, ByVal Disp, ByVal NumOfDOF, ByVal PreForce, ByVal XNode, ByVal YNode, ByVal XNew, ByVal YNew)
        Dim node, el As Object
        Dim k As Integer
        Dim ux, uy, xn, yn As Double
        Dim elForce, forceChange As Double

        ' Node n's displacements are read from DOFs 2n-1 and 2n. Because this runs every pass,
        ' XNew and YNew always follow the latest Disp.
        For node = 1 To NoOfNodes
            k = (node - 1) * 2 + 1
            XNew(node) = XNode(node) + Disp(k)
            YNew(node) = YNode(node) + Disp(k + 1)
            ux = Disp(k)
            uy = Disp(k + 1)
            xn = XNew(node)
            yn = YNew(node)
        Next node

        For el = 1 To NumOfElements
            elForce = Force(el)
            forceChange = Force(el) - PreForce(el)
        Next el
    End Sub

    Public Sub UpdateBarForces(ByVal NumOfElements, ByVal BarLength, ByVal DU, ByVal DV, ByVal Extension, ByVal PreForce, ByVal Force, ByVal EModulus)
        Dim el As Object

        For el = 1 To NumOfElements
            Dim lx As Double = BarLength(el) + DU(el)
            Dim ly As Double = DV(el)
            ' Extension is the exact change in length: the deformed length sqrt((L+DU)² + DV²)
            ' minus the original L.
            Extension(el) = Math.Sqrt(lx * lx + ly * ly) - BarLength(el)
            ' For example, with EModulus 50000, L ≈ 5.831 and Extension 0.01, the force is
            ' PreForce + 85.75. A negative result means compression, which RunAnalysis then
            ' clears.
            Force(el) = PreForce(el) + EModulus(el) * Extension(el) / BarLength(el)
        Next el
    End Sub

    Public Sub AssembleStiffnessMatrix(ByVal KGlobal, ByVal NumOfElements, ByVal ICONN, ByVal JCONN, ByVal T11, ByVal T12, ByVal T21, ByVal T22, ByVal BarLength, ByVal DU, ByVal DV, ByVal Extension, ByVal Force, ByVal EModulus, ByVal FInt, ByVal NumOfDOF)
        Dim el, r, c As Object
        Dim TI(2, 2) As Object
        Dim TJ(2, 2) As Object
        Dim DirVec(1, 2) As Object
        Dim KG(2, 2) As Object
        Dim KE(2, 2) As Object
        Dim DirT(2, 1) As Object
        Dim K11(2, 2) As Object
        Dim K12(2, 2) As Object
        Dim K21(2, 2) As Object
        Dim K22(2, 2) As Object
        Dim TIt(2, 2) As Object
        Dim TJt(2, 2) As Object
        Dim Tmp(2, 2) As Object
        Dim FVec(2, 1) As Object
        Dim baseI, baseJ As Integer
        Dim rowI, rowJ, colI, colJ As Integer
        Dim i, j, m As Integer
        Dim EoverL As Double

        'INITIALIZE RIGIDITY MATRIX
        For r = 1 To NumOfDOF
            FInt(r) = 0
            For c = 1 To NumOfDOF
                KGlobal(r, c) = 0
            Next c
        Next r

        For el = 1 To NumOfElements
            ' baseI and baseJ are the DOF offsets just before each end node's x DOF. For node 2,
            ' the base is 2, so its DOFs are 3 and 4.
            baseI = (ICONN(el) - 1) * 2
            baseJ = (JCONN(el) - 1) * 2

            BuildEndTransforms(NumOfElements, el, T11, T12, T21, T22, TI, TJ)
            ComputeDirectionVector(NumOfElements, el, BarLength, DU, DV, Extension, DirVec)
            BuildGeometricStiffness(NumOfElements, el, BarLength, DU, DV, Extension, Force, KG)

            'ELEMENT STIFFNESS IN LOCAL COORD SYS
            TransposeMatrix(1, 2, DirVec, DirT)
            ' KE becomes dᵀ·d, the outer product of the direction vector. Scaled by E/L with the
            ' original length and then added to KG, it gives the local tangent stiffness.
            MultiplyMatrices(2, 1, 2, DirT, DirVec, KE)
            EoverL = EModulus(el) / BarLength(el)
            ScaleMatrix(2, 2, KE, EoverL)
            AddMatrices(2, 2, KE, KG, KE)

            'ROTATE TO GLOBAL COORD SYS
            TransposeMatrix(2, 2, TI, TIt)
            ' Tmp holds TIᵀ·KE and is used for both K11 and K12 before it is overwritten at the TJ
            ' step. K11 is Tᵀ·K·T, and K12 is its negative.
            MultiplyMatrices(2, 2, 2, TIt, KE, Tmp)
            MultiplyMatrices(2, 2, 2, Tmp, TI, K11)
            MultiplyMatrices(2, 2, 2, Tmp, TJ, K12)
            ' K21 can be taken as the transpose of K12 because KE, which is the sum of two
            ' symmetric matrices, is symmetric.
            TransposeMatrix(2, 2, K12, K21)
            TransposeMatrix(2, 2, TJ, TJt)
            MultiplyMatrices(2, 2, 2, TJt, KE, Tmp)
            MultiplyMatrices(2, 2, 2, Tmp, TJ, K22)

            'INTERNAL FORCE VECTOR
            MultiplyMatrices(2, 2, 1, TIt, DirT, FVec)
            For i = 1 To 2
                FInt(baseI + i) = FInt(baseI + i) + FVec(i, 1) * Force(el)
            Next i

            MultiplyMatrices(2, 2, 1, TJt, DirT, FVec)
            For m = 1 To 2
                FInt(baseJ + m) = FInt(baseJ + m) + FVec(m, 1) * Force(el)
            Next m

            'ASSEMBLY OF MATRIX FROM LOCAL TO GLOBAL
            For i = 1 To 2
                rowI = baseI + i
                rowJ = baseJ + i
                For j = 1 To 2
                    colI = baseI + j
                    colJ = baseJ + j
                    KGlobal(rowI, colI) = KGlobal(rowI, colI) + K11(i, j)
                    KGlobal(rowI, colJ) = KGlobal(rowI, colJ) + K12(i, j)
                    KGlobal(rowJ, colI) = KGlobal(rowJ, colI) + K21(i, j)
                    KGlobal(rowJ, colJ) = KGlobal(rowJ, colJ) + K22(i, j)
                Next j
            Next i
        Next el
    End Sub

    ''' <summary>
    ''' For each DOF flagged 1, the known column times Disp(i) is moved to the right-hand side, then
    ''' the row and column are cleared and given a unit diagonal. The solve then returns exactly
    ''' Disp(i) for that DOF without breaking symmetry.
    ''' </summary>
    Public Sub ApplyFixedDofs(ByVal NumOfDOF, ByVal K, ByVal R, ByVal Disp, ByVal Fixed)
        Dim i, j As Object

        For i = 1 To NumOfDOF
            If Fixed(i) = 1 Then
                For j = 1 To NumOfDOF
                    R(j) = R(j) - K(j, i) * Disp(i)
                    K(j, i) = 0
                    K(i, j) = 0
                Next j
                K(i, i) = 1
                R(i) = Disp(i)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' The value is rounded first, then formatted with a pattern built from a decoded prefix plus
    ''' one decoded piece per decimal place.
    ''' </summary>
    Public Function FormatFixedWidth(ByVal Value As Double, ByVal Width As Integer, ByVal Decimals As Integer) As String
        Value = MathUtils.RoundToDecimals(Value, Decimals)
        Dim Result As String
        Dim Zeros As String = String.Empty
        Dim i, j, m, n As Integer
        Dim Formatted As String
        Dim TextLength As Integer

        For i = 1 To Decimals
            Zeros &= TextDecoder.DecodeString(-1800214467)
        Next i

        Formatted = Format(Value, TextDecoder.DecodeString(-1800167745) & Zeros)
        TextLength = Len(Formatted)
        Result = String.Empty

        ' When the formatted text is longer than Width, the result is a fixed placeholder instead.
        ' It has Width-Decimals-1 copies of one decoded piece, a separator piece, then Decimals
        ' more copies.
        If TextLength > Width Then
            For j = 1 To Width - Decimals - 1
                Result &= TextDecoder.DecodeString(-1800167586)
            Next j
            Result &= TextDecoder.DecodeString(-1800238788)
            For m = 1 To Decimals
                Result &= TextDecoder.DecodeString(-1800167586)
            Next m
        Else
            ' Otherwise the text is prefixed with Width - TextLength copies of a decoded piece.
            ' For Width 10 and text length 7, three copies are added.
            For n = 1 To Width - TextLength
                Result &= TextDecoder.DecodeString(-1800238263)
            Next n
            Result &= Formatted
        End If

        FormatFixedWidth = Result
    End Function

End Module
