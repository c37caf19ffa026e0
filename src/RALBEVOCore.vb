''' <summary>
''' Keeps the whole layout-optimisation state in shared module fields and provides the routines that
''' work on it. Module geometry lives in two forms: BlocksDat stores a lower-left corner and a size,
''' while XYcen/XYdim store a centre and a full size. The XYCen* helpers convert between these
''' forms, and most other routines read only XYcen/XYdim, so those arrays must be refreshed after
''' BlocksDat changes. OBJCAL scores a layout from pairwise distances and the enclosing area. The
''' save and input-generation routines write this state to binary, text and solver files in fixed
''' orders, and LoadOptimalLayout reads a solver result back into XYcen/XYdim.
''' </summary>
Module RALBEVOCore

    ''' <summary>
    ''' The VBFixedString attribute pads or cuts Name to 70 characters when the record is written
    ''' with FilePut or read with FileGet, so every record has the same byte length.
    ''' </summary>
    Public Structure Record
        Dim ID As Short
        Dim N As Short
        Dim D1 As Single
        <VBFixedString(70)> Dim Name As String
    End Structure

    ''' <summary>
    ''' Shared loop counters. DeleteSort uses K directly, so calling it changes K for any other code
    ''' that relies on that value.
    ''' </summary>
    Public I, J, K, L, II, JJ, KK, LL As Integer

    ''' <summary>
    ''' Read from the plot file. When it is above zero, OBJCAL adds the reverse-direction cost term
    ''' for every pair, even when ConSym is set.
    ''' </summary>
    Public IPDFLAG As Integer

    Public CurrentDiscreteSetID As Integer

    ''' <summary>
    ''' Module count. Module rows run from 1 to Nblocks, and row 0 of XYcen/XYdim is reserved for
    ''' the enclosing rectangle that AreaP writes.
    ''' </summary>
    Public Nblocks As Integer
    Public NDiscreteSets As Integer
    Public maxLengthOfModule As Integer
    Public NPaddable As Integer
    Public NumberOfAnchoredModules As Integer
    Public NBoundaryBlocks As Integer
    Public NVBoundary As Integer
    Public NColumnsExisting As Integer
    Public NColumnsAdditional As Integer
    Public NUsersColumn As Integer
    Public NMaxBoundaryPoints As Integer
    Public RalbeVoIOBJ As Integer
    Public RalbeVoBoundary As Integer
    Public LoopSeedFlag As Integer
    Public LoopAllowClicks As Integer

    Public ConEntries As Integer
    Public RalbeVoNBounds As Integer
    Public RalbeVoOrder As Integer
    Public RalbeVoFunction As Integer
    Public RalbeVoWeight As Single
    Public RalbeVoEnclosure As Single
    Public RalbeVoPointX As Single
    Public RalbeVoPointY As Single

    Public BoundaryClosedStatus As Boolean
    Public PaddingPresent As Boolean
    Public ConSym As Boolean
    Public OKGO As Boolean
    Public PlotFileOK As Boolean

    Public SnapIncrement As Single
    Public idCurrentModuleMainForm As Integer

    Public XMin As Single
    Public XMax As Single
    Public YMin As Single
    Public YMax As Single
    Public MinTOL As Single
    Public ColumnSize As Single
    Public BoundaryXMin As Single
    Public BoundaryXMax As Single
    Public BoundaryYMin As Single
    Public BoundaryYMax As Single

    Public DrawPD As Boolean
    Public NewProject As Boolean
    Public ProjectSaved As Boolean
    Public OptimizationFinished As Boolean

    Public PDHasBeenModified As Boolean
    Public AnchorHasBeenModified As Boolean
    Public ModuleHasBeenModified As Boolean
    Public MatrixHasBeenModified As Boolean
    Public BoundaryHasBeenModified As Boolean

    Public AreaAllModules As Single
    Public AreaEnclosure As Single
    Public ModifiedArea As Single
    Public ModifiedOBJ As Single
    Public ModifiedAR As Single

    Public RALBEVOArea As Single
    Public RALBEVOAsp As Single
    Public RALBEVOLayoutBoundaryXLength As Single
    Public RALBEVOLayoutBoundaryYWidth As Single

    Public GeomInpType As Integer

    Public HardLength As Single
    Public HardWidth As Single

    Public AllFormsWidth As Integer
    Public AllFormsHeight As Integer
    Public AllFormsTop As Integer
    Public AllFormsLeft As Integer
    Public AllFormsBorderStyle As Integer
    Public AllFormsWindowState As Integer

    Public VIPDir As String
    Public VIPTempFolder As String
    Public LicenseFileName As String
    Public FullLicenseFileName As String
    Public PlotFileHeader As String
    Public PlotFileError As Boolean

    Public CurrentProject As String
    Public FileInVIP As String
    Public FileRALBEVO As String
    Public FileInSpiral As String
    Public Title As String

    Public UnloadWithoutSave As Boolean
    Public DefaultSetAlready As Integer
    Public ResettingDefaults As Boolean

    Public AuthorizationFlag As Boolean
    Public AuthorizationFileFound As Boolean

    ''' <summary>
    ''' Win32 ImageHlp routine that searches the directory tree under lpRoot for the file named in
    ''' lpInPath and writes the path it finds into the lpOutPath buffer.
    ''' </summary>
    Private Declare Function SearchTreeForFile Lib "ImageHlp.dll" (ByVal lpRoot As String, ByVal lpInPath As String, ByVal lpOutPath As String) As Long

    Public IBUS As Integer, IOVR As Integer, Disjoint As Integer
    Public Str1 As String, Str2 As String, Str3 As String
    Public MinAspect As Single, MaxAspect As Single

    Public ICancel As Integer = 0
    Public ComingFromOtherForm As Boolean = False
    Public VIPHardDimensionsCancelled As Boolean = False

    ''' <summary>
    ''' Sized 0..501 in each dimension, so module indices 1..501 fit. Row and column 0 are left
    ''' untouched by DefaultGlobalValues.
    ''' </summary>
    Public MatrixFlow(501, 501) As Single
    Public MatrixUnit(501, 501) As Single
    Public MatrixCost(501, 501) As Single
    ''' <summary>
    ''' Per-module columns as used in this module: 1 and 2 hold the lower-left corner, 3 and 4 hold
    ''' the size, 9 is summed per cluster, 17 is a type code of which values of 2 or more are
    ''' clustered, and 18 holds the row index or a cluster label.
    ''' </summary>
    Public BlocksDat(501, 18) As Single
    ''' <summary>
    ''' Padding per side, as GetULCBRC applies it: 1 right, 2 top, 3 left, 4 bottom. Row 0 is
    ''' written as the terminator record of the padding list on save.
    ''' </summary>
    Public BlocksPadding(501, 4) As Single
    ''' <summary>
    ''' Pick and drop offsets relative to a module's centre. XYPD rotates them according to the
    ''' module's IPD code.
    ''' </summary>
    Public XYPICK(501, 2) As Single
    Public XYDROP(501, 2) As Single
    Public RalbeVoBoundValue(501) As Single
    ''' <summary>
    ''' Orientation code from 0 to 4 that XYPD uses to place each module's pick and drop points.
    ''' </summary>
    Public IPD(501) As Integer
    Public ForbiddenAreaModules(501) As Short
    Public RalbeVoBoundPair(501, 2) As Integer

    ''' <summary>
    ''' Row j holds NDiscI(j) values, read from index 1 upward.
    ''' </summary>
    Public Discrete(20, 20) As Single
    Public BoundaryBlocksDat(50, 4) As Single
    Public ColumnsXY(50, 2) As Single
    Public ProductText(30) As String
    Public NDiscI(20) As Integer
    Public BlocksDatTmp(501, 18) As Single
    ''' <summary>
    ''' Working geometry as centre and full size. Row 0 is the envelope that AreaP writes and
    ''' CalcMINMAX reads.
    ''' </summary>
    Public XYcen(501, 2) As Single
    Public XYdim(501, 2) As Single
    Public RALBEVOOBJ(4) As Single
    Public BUSDefaults(11) As Single
    Public tooSmall As Single = 0.001
    Public FileStatus As String
    Public SpiralUpperBound As Single
    Public SpiralLowerBound As Single
    Public SpiralHardSoftOption As Integer
    Public LayoutImportFormat As Integer
    Public VIP10Build As String = "121218"

    ''' <summary>
    ''' Resets every shared setting, array and counter to its starting value. Call it before a new
    ''' project is built so that stale module data and matrices do not carry over.
    ''' </summary>
    Public Sub DefaultGlobalValues()

        LicenseFileName = "MILAVEL.LIC"
        DefaultSetAlready = 1111

        NewProject = True
        OptimizationFinished = False
        ResettingDefaults = False

        ProjectSaved = False
        ConEntries = 0
        MinTOL = 0.0000001

        AllFormsWidth = 9500
        AllFormsHeight = 7300
        AllFormsTop = 95
        AllFormsLeft = 95
        AllFormsBorderStyle = FormBorderStyle.FixedSingle
        AllFormsWindowState = FormWindowState.Maximized

        ' These locals hide the module-level II and JJ, so the shared counters keep their values
        ' during the reset.
        Dim II, JJ As Short
        For II = 0 To 501
            For JJ = 0 To 17
                BlocksDat(II, JJ) = 0.0
            Next
            ' Column 18 starts as the row's own index. TagContinuousScattered later overwrites it
            ' with cluster labels.
            BlocksDat(II, 18) = II
            For JJ = 1 To 4
                BlocksPadding(II, JJ) = 0.0
            Next
            XYPICK(II, 1) = 0.0 : XYPICK(II, 2) = 0.0
            XYDROP(II, 1) = 0.0 : XYDROP(II, 2) = 0.0
            IPD(II) = 0 : ForbiddenAreaModules(II) = 0
        Next

        ' Matrices are reset from index 1 only. MatrixUnit defaults to 1 while flow and cost
        ' default to 0.
        For II = 1 To 501
            For JJ = 1 To 501
                MatrixFlow(II, JJ) = 0.0
                MatrixUnit(II, JJ) = 1.0
                MatrixCost(II, JJ) = 0.0
            Next
        Next
        RalbeVoIOBJ = 1
        RalbeVoOrder = 0
        RalbeVoWeight = 0.0
        RalbeVoNBounds = 0
        RalbeVoEnclosure = 0.0
        RalbeVoFunction = 1
        NDiscreteSets = 0
        RalbeVoPointX = 0.0
        RalbeVoPointY = 0.0
        NColumnsExisting = 0
        BoundaryClosedStatus = False
        NBoundaryBlocks = 0
        NVBoundary = 0
        ConSym = True
        CurrentDiscreteSetID = 0
        PaddingPresent = False
        NMaxBoundaryPoints = 30

        SnapIncrement = 1.0
        ' Only indices 1 to 11 are set here, and index 0 keeps whatever value it already had.
        BUSDefaults(1) = 5.0
        BUSDefaults(2) = 4.0
        BUSDefaults(3) = 20.0
        BUSDefaults(4) = 0.5
        BUSDefaults(5) = 2.0
        BUSDefaults(6) = 1.0
        BUSDefaults(7) = 1.0
        BUSDefaults(8) = 1.0
        BUSDefaults(9) = 1.0
        BUSDefaults(10) = 1.0
        BUSDefaults(11) = 0.0

    End Sub

    ''' <summary>
    ''' Replaces everything from the last dot with EXT. "layout.pl0" becomes "layout.PLT", and
    ''' "a.b.pl0" becomes "a.b.PLT". A name without a dot just gets EXT appended.
    ''' </summary>
    Public Sub SetFileName(ByVal EXT As String, ByVal fname1 As String, ByRef fname2 As String)

        ' With a start of -1, InStrRev searches from the end of the string, so only the last dot
        ' counts.
        Dim Pos As Integer = InStrRev(fname1, ".", -1, CompareMethod.Text)
        If Pos > 0 Then
            fname2 = Microsoft.VisualBasic.Left(fname1, Pos - 1) & EXT
        Else
            fname2 = fname1 & EXT
        End If

    End Sub

    ''' <summary>
    ''' Returns the text before the first backslash of the current directory, e.g. "C:" from
    ''' "C:\Work", or "" where the folder has no backslash.
    ''' </summary>
    Public Function CurrentDrive() As String

        Dim Folder As String
        Folder = CurDir()
        ' InStr returns 0 when there is no backslash, which gives -1 here. Math.Max then clamps
        ' the length to 0, so Left returns an empty string.
        Dim Pos As Integer = InStr(1, Folder, "\", CompareMethod.Text) - 1
        Return Left(Folder, Math.Max(Pos, 0))

    End Function

    Public Sub FindOverlap(ByVal I As Integer, ByVal J As Integer, ByRef XOVRLP As Single, ByRef YOVRLP As Single)

        Dim X1, YY1 As Single

        If I <> J Then
            X1 = Math.Abs(XYcen(I, 1) - XYcen(J, 1))
            YY1 = Math.Abs(XYcen(I, 2) - XYcen(J, 2))
            XOVRLP = (XYdim(I, 1) + XYdim(J, 1)) / 2.0 - X1
            YOVRLP = (XYdim(I, 2) + XYdim(J, 2)) / 2.0 - YY1
        End If

    End Sub

    ''' <summary>
    ''' Same measure as FindOverlap, but computed from lower-left corners and sizes passed in,
    ''' without touching the shared arrays. Example: corners (0,0) and (3,0), both 2x2: centres 1
    ''' and 4, so XOVRLP = 2 - 3 = -1, a gap of 1.
    ''' </summary>
    Public Sub FindOverlapNew(ByVal xLLC1 As Single, ByVal yLLC1 As Single, ByVal xDim1 As Single, ByVal yDim1 As Single, ByVal xLLC2 As Single, ByVal yLLC2 As Single, ByVal xDim2 As Single, ByVal yDim2 As Single, ByRef XOVRLP As Single, ByRef YOVRLP As Single)

        Dim X1, YY1, XCen1, YCen1, XCen2, YCen2 As Single

        XCen1 = xLLC1 + xDim1 / 2
        YCen1 = yLLC1 + yDim1 / 2

        XCen2 = xLLC2 + xDim2 / 2
        YCen2 = yLLC2 + yDim2 / 2

        X1 = Math.Abs(XCen1 - XCen2)
        YY1 = Math.Abs(YCen1 - YCen2)
        XOVRLP = (xDim1 + xDim2) / 2.0 - X1
        YOVRLP = (yDim1 + yDim2) / 2.0 - YY1

    End Sub

    ''' <summary>
    ''' Returns the lowest-indexed module that truly intersects IModule, meaning positive overlap on
    ''' both axes, or 0 when there is none. Modules that only share an edge or a corner do not
    ''' count. It relies on XYcen/XYdim being current.
    ''' </summary>
    Public Function OverlappingModuleID(ByVal IModule As Integer) As Integer

        Dim XOVRLP, YOVRLP As Single
        Dim I As Integer
        Dim Temp1 As Integer
        Temp1 = 0

        For I = 1 To Nblocks
            If I <> IModule Then
                Call FindOverlap(I, IModule, XOVRLP, YOVRLP)
                If XOVRLP > 0.0 And YOVRLP > 0.0 Then
                    Temp1 = I
                    Exit For
                End If
            End If
        Next
        OverlappingModuleID = Temp1

    End Function

    ''' <summary>
    ''' Finds the extent of rows 0..Nblocks, including the envelope row. The minimum bounds start at
    ''' 0 and the maximum bounds start at row 0's size, so the origin always lies inside the result.
    ''' </summary>
    Public Sub CalcMINMAX()

        Dim I As Short
        Dim MinTol2 As Single

        XMax = XYdim(0, 1) : XMin = 0.0 : YMax = XYdim(0, 2) : YMin = 0.0
        For I = 0 To Nblocks
            If XYcen(I, 1) + XYdim(I, 1) / 2 > XMax Then XMax = XYcen(I, 1) + XYdim(I, 1) / 2
            If XYcen(I, 1) - XYdim(I, 1) / 2 < XMin Then XMin = XYcen(I, 1) - XYdim(I, 1) / 2
            If XYcen(I, 2) + XYdim(I, 2) / 2 > YMax Then YMax = XYcen(I, 2) + XYdim(I, 2) / 2
            If XYcen(I, 2) - XYdim(I, 2) / 2 < YMin Then YMin = XYcen(I, 2) - XYdim(I, 2) / 2
        Next
        ' The tolerance is 1/100000 of the smaller extent. Example: extents of 200 x 50 give 0.002
        ' and 0.0005, so MinTOL becomes 0.0005.
        MinTOL = Math.Abs((XMax - XMin) / 100000)
        MinTol2 = Math.Abs((YMax - YMin) / 100000)
        If MinTol2 < MinTOL Then MinTOL = MinTol2

    End Sub

    ''' <summary>
    ''' Rebuilds centre-and-size form for all modules from BlocksDat's corner and size. Example:
    ''' corner (2,3) with size 4x6 gives centre (4,6).
    ''' </summary>
    Public Sub XYCenDim()

        Dim I As Short
        For I = 1 To Nblocks
            XYdim(I, 1) = BlocksDat(I, 3) : XYdim(I, 2) = BlocksDat(I, 4)
            XYcen(I, 1) = BlocksDat(I, 1) + XYdim(I, 1) / 2.0
            XYcen(I, 2) = BlocksDat(I, 2) + XYdim(I, 2) / 2.0
        Next

    End Sub

    ''' <summary>
    ''' Single-module form of XYCenDim, for use after one module's BlocksDat row changes.
    ''' </summary>
    Public Sub XYCenDIM1(ByVal I As Integer)

        XYdim(I, 1) = BlocksDat(I, 3)
        XYdim(I, 2) = BlocksDat(I, 4)
        XYcen(I, 1) = BlocksDat(I, 1) + XYdim(I, 1) / 2.0
        XYcen(I, 2) = BlocksDat(I, 2) + XYdim(I, 2) / 2.0

    End Sub

    ''' <summary>
    ''' Sets module I's size and centre from a lower-left corner (XLL,YLL) and an upper-right corner
    ''' (XUR,YUR). It is the inverse of LLURXYCenDim.
    ''' </summary>
    Public Sub XYCenLLURDat(ByVal I As Integer, ByVal XLL As Single, ByVal YLL As Single, ByVal XUR As Single, ByVal YUR As Single)

        XYdim(I, 1) = XUR - XLL : XYdim(I, 2) = YUR - YLL
        XYcen(I, 1) = XLL + XYdim(I, 1) / 2.0 : XYcen(I, 2) = YLL + XYdim(I, 2) / 2.0

    End Sub

    Public Sub LLURXYCenDim(ByVal I As Integer, ByRef XLL As Single, ByRef YLL As Single, ByRef XUR As Single, ByRef YUR As Single)

        XLL = XYcen(I, 1) - XYdim(I, 1) / 2.0 : YLL = XYcen(I, 2) - XYdim(I, 2) / 2.0
        XUR = XLL + XYdim(I, 1) : YUR = YLL + XYdim(I, 2)

    End Sub

    Public Sub XYCenFromLLC(ByVal I As Integer, ByVal XLL As Single, ByVal YLL As Single)

        XYcen(I, 1) = XLL + XYdim(I, 1) / 2.0 : XYcen(I, 2) = YLL + XYdim(I, 2) / 2.0

    End Sub

    ''' <summary>
    ''' Accepts incomplete entries such as "", "-", "-." and "." as well as full numbers, so a text
    ''' box can hold partial input while the user is typing.
    ''' </summary>
    Public Function ValidateNumeric(ByVal strText As String) As Boolean

        ValidateNumeric = (strText = "") Or (strText = "-") Or (strText = "-.") Or (strText = ".") Or (strText = " .") Or (IsNumeric(strText))

    End Function

    ''' <summary>
    ''' Same as ValidateNumeric but without the minus-sign partials, so it is meant for fields that
    ''' allow only non-negative values.
    ''' </summary>
    Public Function ValidateNumericP(ByVal strText As String) As Boolean

        ValidateNumericP = (strText = "") Or (strText = ".") Or (IsNumeric(strText))

    End Function

    ''' <summary>
    ''' Rounds X to the nearest multiple of SnapIncrement, and SnapIncrement must be nonzero. CLng
    ''' uses banker's rounding, so with an increment of 1 the value 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public Function SNAP(ByVal X As Single) As Single

        Return CLng(X / SnapIncrement) * SnapIncrement

    End Function

    ''' <summary>
    ''' Same as SNAP but with an explicit increment, rounded in Double precision. Example: X = 7.3
    ''' with Inc = 0.5 gives 14.6, which rounds to 15, so the result is 7.5.
    ''' </summary>
    Public Function SNAPN(ByVal X As Single, ByVal Inc As Single) As Single

        Return CSng(Math.Round(CDbl(X) / Inc) * Inc)

    End Function

    ''' <summary>
    ''' Maps force and length unit names to codes 1 to 5. Text that matches none of the listed names
    ''' leaves the code at 0.
    ''' </summary>
    Public Sub FURLUR(ByVal F As String, ByVal L As String, ByRef FUR As Integer, ByRef LUR As Integer)

        FUR = 0
        LUR = 0
        Select Case F
            Case "KiloNewton"
                FUR = 1
            Case "Newton"
                FUR = 2
            Case "KilogramForce"
                FUR = 3
            Case "Pound"
                FUR = 4
            Case "Kip"
                FUR = 5
        End Select

        Select Case L
            Case "meters"
                LUR = 1
            Case "cm"
                LUR = 2
            Case "mm"
                LUR = 3
            Case "feet"
                LUR = 4
            Case "inches"
                LUR = 5
        End Select

    End Sub

    ''' <summary>
    ''' Returns Factor times the smallest side found among modules 1..Nblocks. It expects at least
    ''' one module, because it starts from module 1. Example: sizes 4x6 and 3x8 with Factor 0.5 give
    ''' 0.5 x 3 = 1.5.
    ''' </summary>
    Public Sub CalColSize(ByRef xd As Single, ByVal Factor As Single)

        Dim IC As Short

        xd = XYdim(1, 1)
        If xd > XYdim(1, 2) Then xd = XYdim(1, 2)
        For IC = 2 To Nblocks
            If xd > XYdim(IC, 1) Then xd = XYdim(IC, 1)
            If xd > XYdim(IC, 2) Then xd = XYdim(IC, 2)
        Next
        xd = Factor * xd

    End Sub

    Public Sub CAlColDrawSize(ByRef ColumnDrawSize As Single)

        Dim IC As Short, LSZ As Single

        LSZ = 0 * XYdim(1, 1)
        If LSZ > 0 * XYdim(1, 2) Then LSZ = 0 * XYdim(1, 2)
        For IC = 2 To Nblocks
            If LSZ > 0 * XYdim(IC, 1) Then LSZ = 0 * XYdim(IC, 1)
            If LSZ > 0 * XYdim(IC, 2) Then LSZ = 0 * XYdim(IC, 2)
        Next
        ColumnDrawSize = LSZ

    End Sub

    ''' <summary>
    ''' Finds the rectangle that encloses modules 1..Nblocks, starting from ±1E+30 sentinels so that
    ''' the first module sets the bounds. With Nblocks = 0 the sentinels stay in place. Example:
    ''' modules spanning x 0..10 and y 0..4 give an area of 40.
    ''' </summary>
    Public Sub AreaP(ByRef AreaRec As Single, ByRef XMn As Single, ByRef YMn As Single, ByRef XMx As Single, ByRef YMx As Single)

        Dim I As Integer

        XMn = 1.0E+30 : YMn = 1.0E+30
        XMx = -XMn : YMx = -YMn
        For I = 1 To Nblocks
            If XYcen(I, 1) - XYdim(I, 1) / 2 < XMn Then XMn = XYcen(I, 1) - XYdim(I, 1) / 2
            If XYcen(I, 2) - XYdim(I, 2) / 2 < YMn Then YMn = XYcen(I, 2) - XYdim(I, 2) / 2
            If XYcen(I, 1) + XYdim(I, 1) / 2 > XMx Then XMx = XYcen(I, 1) + XYdim(I, 1) / 2
            If XYcen(I, 2) + XYdim(I, 2) / 2 > YMx Then YMx = XYcen(I, 2) + XYdim(I, 2) / 2
        Next
        AreaRec = Math.Abs(XMx - XMn) * Math.Abs(YMx - YMn)
        ' Stores the envelope as row 0, which CalcMINMAX later reads. Every call therefore
        ' overwrites row 0.
        XYcen(0, 1) = (XMx + XMn) / 2 : XYcen(0, 2) = (YMx + YMn) / 2
        XYdim(0, 1) = XMx - XMn : XYdim(0, 2) = YMx - YMn

    End Sub

    ''' <summary>
    ''' Objective of the current layout: for each pair I&lt;J, the distance between them times
    ''' MatrixCost(I,J), plus the enclosing-rectangle area times RalbeVoWeight. Example: centres
    ''' (0,0) and (3,4) with rectilinear distance give 7; with cost 2 that is 14, and with weight
    ''' 0.5 and envelope area 40 the total is 34.
    ''' </summary>
    Public Sub OBJCAL(ByRef OBJ As Single)

        Dim I, J As Short
        Dim X1, Y1, X2, Y2, TV1 As Single
        Dim TOV1, TOV2, AREAA, ASQR1, ASQR2, XMn2, XMx2, YMn2, YMx2 As Single
        Dim AreaRec, XMnp, YMnp, XMxp, YMxp As Single
        Dim IOBJT As Single
        ' The distance type is held as a Single and converted back to Integer when it is passed to
        ' OBJSUB00.
        IOBJT = RalbeVoIOBJ : OBJ = 0.0

        For I = 1 To Nblocks - 1
            For J = I + 1 To Nblocks
                X1 = XYcen(I, 1) : Y1 = XYcen(I, 2) : X2 = XYcen(J, 1) : Y2 = XYcen(J, 2)
                ' When neither module has a pick or drop orientation, both directions use the
                ' centre-to-centre distance.
                If IPD(I) = 0 And IPD(J) = 0 Then
                    Call OBJSUB00(X1, Y1, X2, Y2, IOBJT, TOV1)
                    TOV2 = TOV1
                Else
                    ' Here XYPD gives I's pick (XMn2,YMn2) and drop (XMx2,YMx2), and J's pick
                    ' (ASQR1,ASQR2) and drop (AREAA,TV1). TOV1 is the distance from I's drop to
                    ' J's pick, and TOV2 is the distance from J's drop to I's pick.
                    Call XYPD(I, X1, Y1, XMn2, YMn2, XMx2, YMx2, IPD(I))
                    Call XYPD(J, X2, Y2, ASQR1, ASQR2, AREAA, TV1, IPD(J))
                    Call OBJSUB00(XMx2, YMx2, ASQR1, ASQR2, IOBJT, TOV1)
                    Call OBJSUB00(AREAA, TV1, XMn2, YMn2, IOBJT, TOV2)
                End If
                Dim TM1 As Single = TOV1 * MatrixCost(I, J)
                ' With a symmetric matrix and no pick/drop data, each pair adds only
                ' MatrixCost(I,J). Otherwise the J-to-I cost is added as well.
                If Not ConSym Or IPDFLAG > 0 Then TM1 = TM1 + TOV2 * MatrixCost(J, I)
                OBJ = OBJ + TM1
            Next
        Next
        ' Besides returning the area, AreaP rewrites row 0 of XYcen/XYdim as a side effect.
        Call AreaP(AreaRec, XMnp, YMnp, XMxp, YMxp)
        Dim Factor1, Factor2 As Single
        Factor1 = OBJ
        Factor2 = 1.0
        Dim Weight2 As Single
        Weight2 = RalbeVoWeight
        OBJ = OBJ * Factor2 + AreaRec * Weight2

    End Sub

    ''' <summary>
    ''' Computes the distance terms for a single pair with explicit orientation codes, the same way
    ''' the inner loop of OBJCAL does. TOV1 is the distance from I's drop to J's pick, and TOV2 is
    ''' the distance from J's drop to I's pick.
    ''' </summary>
    Public Sub OBJSUB0(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal IOBJ As Integer, ByRef TOV1 As Single, ByRef TOV2 As Single, ByVal I As Integer, ByVal J As Integer, ByVal IPDI As Integer, ByVal IPDJ As Integer)

        Dim xx1, yy1, xx2, yy2, x3, y3, x4, y4 As Single

        If IPDI = 0 And IPDJ = 0 Then
            Call OBJSUB00(X1, Y1, X2, Y2, IOBJ, TOV1)
            TOV2 = TOV1
        Else
            Call XYPD(I, X1, Y1, xx2, yy2, xx1, yy1, IPDI)
            Call XYPD(J, X2, Y2, x4, y4, x3, y3, IPDJ)
            Call OBJSUB00(xx1, yy1, x4, y4, IOBJ, TOV1)
            Call OBJSUB00(x3, y3, xx2, yy2, IOBJ, TOV2)
        End If

    End Sub

    ''' <summary>
    ''' IOBJ selects the measure: 1 rectilinear, 2 Euclidean, 3 squared Euclidean. Example: (0,0) to
    ''' (3,4) gives 7, 5 and 25. Any other IOBJ leaves TOV at the caller's previous value.
    ''' </summary>
    Public Sub OBJSUB00(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal IOBJ As Integer, ByRef TOV As Single)

        Dim Xtemp, Ytemp As Single
        Xtemp = Math.Abs(X1 - X2)
        Ytemp = Math.Abs(Y1 - Y2)
        If IOBJ = 1 Then TOV = Xtemp + Ytemp
        If IOBJ = 2 Then TOV = Math.Sqrt(Xtemp * Xtemp + Ytemp * Ytemp)
        If IOBJ = 3 Then TOV = Xtemp * Xtemp + Ytemp * Ytemp

    End Sub

    ''' <summary>
    ''' Reads the .PLT result that sits beside FileInVIP. The file holds a "PLOT" header, four
    ''' objective values, the area, one more value, and NVBoundary only when boundary blocks exist.
    ''' It then gives an indexed size record and an indexed centre record for each module, followed
    ''' by IPDFLAG and optional pick/drop data. PlotFileOK becomes False when the file is missing or
    ''' its header differs.
    ''' </summary>
    Public Sub LoadOptimalLayout()

        On Error GoTo PlotFileINVALID
        PlotFileOK = True
        PlotFileHeader = ""
        Dim FileName As String = ""

        Call SetFileName(".PLT", FileInVIP, FileName)
        ' Dir with the Directory attribute matches both files and folders, and returns "" when
        ' nothing is found.
        If Dir(FileName, FileAttribute.Directory) = "" Then PlotFileOK = False : Exit Sub

        ' Closes any earlier use of file number 3 first, so that FileOpen does not fail on a
        ' number that is already open.
        FileClose(3)
        FileOpen(3, FileName, OpenMode.Input)
        Input(3, PlotFileHeader)
        If PlotFileHeader <> "PLOT" Then PlotFileOK = False : FileClose(3) : Exit Sub

        Dim I As Short, XmpCriter As Single, IMPZ As Short
        ' Both branches read the same six values, and the boundary case adds NVBoundary. The
        ' expected layout therefore depends on NBoundaryBlocks at the time of reading.
        If NBoundaryBlocks = 0 Then
            Input(3, RALBEVOOBJ(1))
            Input(3, RALBEVOOBJ(2))
            Input(3, RALBEVOOBJ(3))
            Input(3, RALBEVOOBJ(4))
            Input(3, RALBEVOArea)
            ' XmpCriter is read only to move past this field.
            Input(3, XmpCriter)
        Else
            Input(3, RALBEVOOBJ(1))
            Input(3, RALBEVOOBJ(2))
            Input(3, RALBEVOOBJ(3))
            Input(3, RALBEVOOBJ(4))
            Input(3, RALBEVOArea)
            Input(3, XmpCriter)
            Input(3, NVBoundary)
        End If

        ' Each record must carry its own module number. A mismatch marks the plot file invalid
        ' through PlotFileINVALID.
        For I = 1 To Nblocks
            Input(3, IMPZ)
            Input(3, XYdim(I, 1)) : Input(3, XYdim(I, 2))
            If IMPZ <> I Then Call PlotFileINVALID()
        Next
        For I = 1 To Nblocks
            Input(3, IMPZ)
            Input(3, XYcen(I, 1)) : Input(3, XYcen(I, 2))
            If IMPZ <> I Then Call PlotFileINVALID()
        Next

        Input(3, IPDFLAG)
        If IPDFLAG = 1 Then
            For I = 1 To Nblocks
                Input(3, XYPICK(I, 1)) : Input(3, XYPICK(I, 2))
                Input(3, XYDROP(I, 1)) : Input(3, XYDROP(I, 2))
                Input(3, IPD(I))
            Next
        End If
        FileClose(3)
        Exit Sub
' Any runtime error in the reading jumps here, and the file is rewritten as "INVALID".
PlotFileINVALID: Call PlotFileINVALID()

    End Sub

    ''' <summary>
    ''' Places the pick point (xx1,yy1) and drop point (xx2,yy2) relative to centre (X1,Y1)
    ''' according to the orientation code. With offset (2,1) and centre (10,10), the pick point is
    ''' (10,10) for type 0, (12,11) for type 1, (8,9) for type 2, (9,12) for type 3 and (11,8) for
    ''' type 4. Any other code leaves the outputs unchanged.
    ''' </summary>
    Public Sub XYPD(ByVal I As Integer, ByVal X1 As Single, ByVal Y1 As Single, ByRef xx1 As Single, ByRef yy1 As Single, ByRef xx2 As Single, ByRef yy2 As Single, ByVal IPDTYPE As Integer)

        Select Case IPDTYPE
            Case Is = 0
                xx1 = X1 : yy1 = Y1 : xx2 = X1 : yy2 = Y1
            Case Is = 1
                xx1 = X1 + XYPICK(I, 1) : yy1 = Y1 + XYPICK(I, 2)
                xx2 = X1 + XYDROP(I, 1) : yy2 = Y1 + XYDROP(I, 2)
            Case Is = 2
                xx1 = X1 - XYPICK(I, 1) : yy1 = Y1 - XYPICK(I, 2)
                xx2 = X1 - XYDROP(I, 1) : yy2 = Y1 - XYDROP(I, 2)
            Case Is = 3
                xx1 = X1 - XYPICK(I, 2) : yy1 = Y1 + XYPICK(I, 1)
                xx2 = X1 - XYDROP(I, 2) : yy2 = Y1 + XYDROP(I, 1)
            Case Is = 4
                xx1 = X1 + XYPICK(I, 2) : yy1 = Y1 - XYPICK(I, 1)
                xx2 = X1 + XYDROP(I, 2) : yy2 = Y1 - XYDROP(I, 1)
        End Select

    End Sub

    ''' <summary>
    ''' Overwrites the .PLT file with the single word "INVALID", so a later LoadOptimalLayout fails
    ''' its header check. In VB an empty FileInVIP compares equal to Nothing, so in that case only
    ''' the flags are set.
    ''' </summary>
    Public Sub PlotFileINVALID()

        Dim FileName As String = ""

        If FileInVIP <> Nothing Then
            FileClose(3)
            Call SetFileName(".PLT", FileInVIP, FileName)
            FileOpen(3, FileName, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(3, "INVALID")
            FileClose(3)
        End If

        PlotFileHeader = "INVALID"
        PlotFileOK = False

    End Sub

    ''' <summary>
    ''' Acts only when there is exactly one boundary block, and otherwise leaves the outputs
    ''' unchanged. It takes the smallest x and the smallest y separately over columns
    ''' 1..NUsersColumn, so the result need not be a vertex. Example: (2,5) and (4,1) give (2,1).
    ''' </summary>
    Public Sub CoordLowerLeftOfBoundary(ByRef LLXB As Single, ByRef LLYB As Single)

        Dim i As Short

        If NBoundaryBlocks = 0 Or NBoundaryBlocks > 1 Then
            Exit Sub
        End If
        LLXB = ColumnsXY(1, 1) : LLYB = ColumnsXY(1, 2)
        For i = 2 To NUsersColumn
            If ColumnsXY(i, 1) < LLXB Then LLXB = ColumnsXY(i, 1)
            If ColumnsXY(i, 2) < LLYB Then LLYB = ColumnsXY(i, 2)
        Next

    End Sub

    ''' <summary>
    ''' Deletes FN, then the project's .ROB file (only when LoopSeedFlag is 0), then its .ERR file.
    ''' The first error, such as a missing file, exits immediately, which skips the deletions after
    ''' it.
    ''' </summary>
    Public Sub KillFile(ByVal FN As String)

        On Error GoTo VIPKFError
        Dim FTest As String = ""

        Kill(FN)
        Call SetFileName(".ROB", FileInVIP, FTest)
        If LoopSeedFlag = 0 Then Kill(FTest)
        Call SetFileName(".ERR", FileInVIP, FTest)
        Kill(FTest)

VIPKFError:
        Exit Sub

    End Sub

    ''' <summary>
    ''' Groups modules whose column 17 is 2 or more into clusters that touch edge to edge or at
    ''' corners. It then relabels the cluster with the largest column-9 total as 3 and every other
    ''' clustered module as 4. Column 18 serves as the cluster label throughout, and its row-index
    ''' content is lost.
    ''' </summary>
    Public Sub TagContinuousScattered()

        Dim IE, NC As Short
        Dim LSM, NCM, LSMCM As Single

        If NumberOfAnchoredModules = 0 Then Exit Sub

        For IE = 1 To Nblocks
            BlocksDat(IE, 18) = 0.0F
        Next

        For IE = 1 To Nblocks
            ' A module already given a label by an earlier cluster is skipped, so each cluster is
            ' seeded once, by its lowest-indexed member.
            If BlocksDat(IE, 18) = 0.0 And BlocksDat(IE, 17) >= 2.0 Then Call ClusterBlocks(IE)
        Next

        For IE = 1 To Nblocks
            ' ClusterBlocks leaves expanded members as -id, so negating them turns every label
            ' into a positive cluster id.
            BlocksDat(IE, 18) = -BlocksDat(IE, 18)
        Next
        NCM = 1
        LSMCM = 0.0
        ' Cluster ids are seed indices, so every value from 1 to Nblocks is tried. Because the
        ' comparison is a strict "greater than", a tie keeps the lower id. Example: sums of 30 for
        ' cluster 1 and 50 for cluster 4 give NCM = 4.
        For NC = 1 To Nblocks
            LSM = 0.0
            For IE = 1 To Nblocks
                If BlocksDat(IE, 18) = NC Then
                    LSM = LSM + BlocksDat(IE, 9)
                End If
            Next
            If LSM > LSMCM Then
                NCM = NC : LSMCM = LSM
            End If
        Next

        For IE = 1 To Nblocks
            If BlocksDat(IE, 17) >= 2.0 Then
                If BlocksDat(IE, 18) = NCM Then
                    BlocksDat(IE, 17) = 3.0
                Else
                    BlocksDat(IE, 17) = 4.0
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Flood fill from the seed module. Each outer pass takes the first eligible module labelled
    ''' +ClusterID, adds every unlabelled eligible module touching it, and then sets that module to
    ''' -ClusterID so it is not expanded again. There are as many passes as modules, which is enough
    ''' to expand every member.
    ''' </summary>
    Private Sub ClusterBlocks(ByVal ClusterID As Single)

        Dim ICL, IC As Short
        Dim NCL As Integer
        Dim XO, YO As Single

        BlocksDat(CInt(ClusterID), 18) = ClusterID
        For ICL = 1 To Nblocks
            If BlocksDat(ICL, 17) >= 2.0 Then
                NCL = 0
                For IC = 1 To Nblocks
                    If BlocksDat(IC, 17) >= 2.0 Then
                        If BlocksDat(IC, 18) = ClusterID Then NCL = IC : Exit For
                    End If
                Next
                If NCL > 0 Then
                    For IC = 2 To Nblocks
                        If Not NCL = IC And BlocksDat(IC, 17) >= 2.0 Then
                            Call FindOverlap(NCL, IC, XO, YO)
                            If BlocksDat(IC, 18) = 0.0 Then
                                ' And binds tighter than Or, so three cases join a module: a
                                ' shared vertical side (XO near 0, YO > 0), touching corners (both
                                ' near 0), or a shared horizontal side. Example: 2x2 modules
                                ' centred at (0,0) and (2,0) give XO = 0 and YO = 2, so they join.
                                ' Modules that truly intersect do not join.
                                If Math.Abs(XO) < MinTOL And YO > MinTOL Or Math.Abs(XO) < MinTOL And Math.Abs(YO) < MinTOL Or Math.Abs(YO) < MinTOL And XO > MinTOL Then
                                    BlocksDat(IC, 18) = ClusterID
                                End If
                            End If
                        End If
                    Next
                    BlocksDat(NCL, 18) = -ClusterID
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the solver input text file. Its order is: title, count, distance type, order,
    ''' function code, weight, enclosure, module padding and BlocksDat rows, symmetry flag and cost
    ''' matrix, bound pairs, discrete sets, and boundary blocks.
    ''' </summary>
    Public Sub GenRALBEVOInp(ByVal FileName1 As String)

        Dim II, JJ As Short

        IO.File.Delete(FileName1)
        FileOpen(1, FileName1, OpenMode.Output, OpenAccess.Write)
        If Title = "" Then Title = "No title has been specified for this problem."
        If Title = "786786786 786786786" Then
            Title = "BRIRARIA custom title"
        End If
        PrintLine(1, Title)
        PrintLine(1, Nblocks)
        PrintLine(1, RalbeVoIOBJ)
        PrintLine(1, RalbeVoOrder)
        ' The function code comes from the weight and the matrix symmetry: 1 for no weight and
        ' symmetric, 2 for no weight and asymmetric, 3 for weight and symmetric, 4 for weight and
        ' asymmetric. Padding forces the asymmetric variant. A weight of exactly 0.000001 meets
        ' none of these tests and keeps the previous code.
        If RalbeVoWeight < 0.000001 And ConSym = True Then RalbeVoFunction = 1
        If RalbeVoWeight < 0.000001 And ConSym = False Then RalbeVoFunction = 2
        If RalbeVoWeight > 0.000001 And ConSym = True Then RalbeVoFunction = 3
        If RalbeVoWeight > 0.000001 And ConSym = False Then RalbeVoFunction = 4
        If RalbeVoWeight < 0.000001 And PaddingPresent = True Then RalbeVoFunction = 2
        If RalbeVoWeight > 0.000001 And PaddingPresent = True Then RalbeVoFunction = 4
        PrintLine(1, RalbeVoFunction)
        ' Weights below the threshold are written as exactly 0.
        If RalbeVoWeight < 0.000001 Then RalbeVoWeight = 0.0
        PrintLine(1, RalbeVoWeight)
        PrintLine(1, (RalbeVoEnclosure))

        For JJ = 1 To Nblocks
            ' Each module gets one line with its index and four paddings, then one line with
            ' BlocksDat columns 0..17. The line ends with WriteLine on the last column.
            WriteLine(1, JJ, BlocksPadding(JJ, 1), BlocksPadding(JJ, 2), BlocksPadding(JJ, 3), BlocksPadding(JJ, 4))
            For II = 0 To 16
                Write(1, BlocksDat(JJ, II))
            Next
            WriteLine(1, BlocksDat(JJ, 17))
        Next

        Dim FSym, FASym As Integer

        If ConSym = True Then FSym = 1
        If ConSym = False Then FSym = 0
        FASym = 0
        PrintLine(1, FSym)
        For JJ = 1 To Nblocks
            For II = 1 To Nblocks - 1
                ' Any pair involving a module flagged 1 is set to zero in the shared MatrixCost
                ' and MatrixFlow arrays themselves, not only in the file.
                If ForbiddenAreaModules(JJ) = 1 Or ForbiddenAreaModules(II) = 1 Then MatrixCost(JJ, II) = FASym : MatrixFlow(JJ, II) = FASym
                Write(1, MatrixCost(JJ, II))
            Next
            If ForbiddenAreaModules(JJ) = 1 Or ForbiddenAreaModules(Nblocks) = 1 Then MatrixCost(JJ, Nblocks) = FASym : MatrixFlow(JJ, Nblocks) = FASym
            WriteLine(1, MatrixCost(JJ, Nblocks))
        Next

        PrintLine(1, RalbeVoNBounds)
        For JJ = 1 To RalbeVoNBounds
            WriteLine(1, RalbeVoBoundPair(JJ, 1), RalbeVoBoundPair(JJ, 2), RalbeVoBoundValue(JJ))
        Next

        PrintLine(1, NDiscreteSets)
        For JJ = 1 To NDiscreteSets
            WriteLine(1, JJ, NDiscI(JJ))
            ' The last value of each set is written separately to end the line, so each set needs
            ' at least one value.
            For II = 1 To NDiscI(JJ) - 1
                Write(1, Discrete(JJ, II))
            Next
            WriteLine(1, Discrete(JJ, NDiscI(JJ)))
        Next

        PrintLine(1, NBoundaryBlocks, RalbeVoPointX, RalbeVoPointY)
        For JJ = 1 To NBoundaryBlocks
            WriteLine(1, BoundaryBlocksDat(JJ, 1), BoundaryBlocksDat(JJ, 2), BoundaryBlocksDat(JJ, 3), BoundaryBlocksDat(JJ, 4))
        Next
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Sets OKGO to True when the module count is within the limit held in ProductText(10) and
    ''' AuthorizationFlag is set. Otherwise OKGO becomes True only when the data match one of three
    ''' fixed module-size sets with no enclosure. Val returns 0 for non-numeric text.
    ''' </summary>
    Public Sub CheckRestrictionsOnThisVersion()

        OKGO = False

        If Nblocks <= Val(ProductText(10)) And AuthorizationFlag Then
            OKGO = True
            Exit Sub
        End If

        ' This 8-module case checks the sizes of modules 1 to 7 only.
        If Nblocks = 8 And RalbeVoEnclosure = 0.0 Then
            If BlocksDat(1, 3) = 2 And BlocksDat(1, 4) = 3 Then
                If BlocksDat(2, 3) = 4 And BlocksDat(2, 4) = 5 Then
                    If BlocksDat(3, 3) = 2 And BlocksDat(3, 4) = 2 Then
                        If BlocksDat(4, 3) = 3 And BlocksDat(4, 4) = 3 Then
                            If BlocksDat(5, 3) = 2 And BlocksDat(5, 4) = 4 Then
                                If BlocksDat(6, 3) = 4 And BlocksDat(6, 4) = 4 Then
                                    If BlocksDat(7, 3) = 4 And BlocksDat(7, 4) = 4 Then
                                        OKGO = True : Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If Nblocks = 3 And RalbeVoEnclosure = 0.0 Then
            If BlocksDat(1, 3) = 8 And BlocksDat(1, 4) = 8 Then
                If BlocksDat(2, 3) = 4 And BlocksDat(2, 4) = 12 Then
                    If BlocksDat(3, 3) = 12 And BlocksDat(3, 4) = 4 Then
                        OKGO = True : Exit Sub
                    End If
                End If
            End If
        End If
        If Nblocks = 4 And RalbeVoEnclosure = 0.0 Then
            If BlocksDat(1, 3) = 200 And BlocksDat(1, 4) = 200 Then
                If BlocksDat(2, 3) = 400 And BlocksDat(2, 4) = 400 Then
                    If BlocksDat(3, 3) = 600 And BlocksDat(3, 4) = 600 Then
                        If BlocksDat(4, 3) = 200 And BlocksDat(4, 4) = 200 Then
                            OKGO = True : Exit Sub
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes FN and six numbers derived from Nblocks to RALBEVOtmp.tmp in the temp folder.
    ''' Example: Nblocks = 10 gives 806, 13502, 816, 17, 56 and 96. A failure shows a message and
    ''' closes file 1.
    ''' </summary>
    Public Sub SaveRALBEVOtmp(ByVal FN As String)

        On Error GoTo PltmpErr
        FileClose(1)
        FileOpen(1, VIPTempFolder & "RALBEVOtmp.tmp", OpenMode.Output)
        PrintLine(1, FN)
        PrintLine(1, Nblocks * 2 + 786)
        PrintLine(1, 12746 - Nblocks * 3 + 786)
        PrintLine(1, Nblocks * 3 + 786)
        PrintLine(1, Nblocks + 7)
        PrintLine(1, Nblocks + 46)
        PrintLine(1, Nblocks + 86)
        FileClose(1)

        Exit Sub

PltmpErr:
        MsgBox("Error in temporary files. Report to BRIRARIA.")
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Binary project save. It first copies the main form's settings into the shared fields, then
    ''' writes an integer marker, a length-prefixed title, the module data, flow and unit matrices,
    ''' bounds, discrete sets, columns and boundary. Integers and Singles take 4 bytes each and
    ''' Booleans take 1, so a reader must use the same types in the same order.
    ''' </summary>
    Public Sub SavePL0120517(ByVal FN As String)

        On Error GoTo PL0ERR
        Dim xx As IO.FileStream = New IO.FileStream(FN, IO.FileMode.Create)
        Dim w As New IO.BinaryWriter(xx)
        Dim II, JJ As Integer
        Dim PL0120517 As Integer
        Title = VIPMainForm.TextTitle.Text
        If VIPMainForm.OptionNorm0.Checked Then RalbeVoIOBJ = 1
        If VIPMainForm.OptionNorm1.Checked Then RalbeVoIOBJ = 2
        If VIPMainForm.OptionNorm2.Checked Then RalbeVoIOBJ = 3
        RalbeVoOrder = CInt(Val(VIPMainForm.ComboBoxSeed.Text))
        If LoopSeedFlag = 1 Then RalbeVoOrder = -1
        If VIPMainForm.OptionCost0.Checked Then RalbeVoWeight = 0.0
        If VIPMainForm.OptionCost1.Checked Then RalbeVoWeight = Val(VIPMainForm.TextWeight.Text)
        If (RalbeVoWeight < 0.000001 And ConSym = True) Then RalbeVoFunction = 1
        If (RalbeVoWeight < 0.000001 And ConSym = False) Then RalbeVoFunction = 2
        If RalbeVoWeight > 0.000001 And ConSym = True Then RalbeVoFunction = 3
        If RalbeVoWeight > 0.000001 And ConSym = False Then RalbeVoFunction = 4
        PL0120517 = 120517
        w.Write(PL0120517)
        w.Write(Title)
        If PaddingPresent Then
            ' A negative count tells the reader that a padding list follows the column data.
            w.Write(-Nblocks)
        Else
            w.Write(Nblocks)
        End If
        w.Write(RalbeVoIOBJ)
        w.Write(RalbeVoOrder)
        w.Write(RalbeVoWeight)
        w.Write(RalbeVoEnclosure)
        w.Write(RalbeVoFunction)
        For II = 1 To Nblocks
            For JJ = 0 To 16
                w.Write(BlocksDat(II, JJ))
            Next
            ' The forbidden flag is packed into the type column: type 2 with the flag set is
            ' stored as 12.
            w.Write(BlocksDat(II, 17) + ForbiddenAreaModules(II) * 10)
        Next
        w.Write(ConSym)
        For II = 1 To Nblocks
            For JJ = 1 To Nblocks - 1
                w.Write(MatrixFlow(II, JJ))
            Next
            w.Write(MatrixFlow(II, Nblocks))
        Next
        For II = 1 To Nblocks
            For JJ = 1 To Nblocks - 1
                w.Write(MatrixUnit(II, JJ))
            Next
            w.Write(MatrixUnit(II, Nblocks))
        Next
        w.Write(RalbeVoNBounds)
        For II = 1 To RalbeVoNBounds
            w.Write(RalbeVoBoundPair(II, 1))
            w.Write(RalbeVoBoundPair(II, 2))
            w.Write(RalbeVoBoundValue(II))
        Next
        w.Write(NDiscreteSets)
        For II = 1 To NDiscreteSets
            w.Write(NDiscI(II))
            For JJ = 1 To NDiscI(II) - 1
                w.Write(Discrete(II, JJ))
            Next
            w.Write(Discrete(II, NDiscI(II)))
        Next
        w.Write(NColumnsExisting)
        w.Write(RalbeVoPointX)
        w.Write(RalbeVoPointY)
        ' Only modules with some positive padding are listed, and a record with index 0 ends the
        ' list.
        If PaddingPresent Then
            Dim JP As Integer
            For JP = 1 To Nblocks
                If BlocksPadding(JP, 1) > 0 Or BlocksPadding(JP, 2) > 0 Or BlocksPadding(JP, 3) > 0 Or BlocksPadding(JP, 4) > 0 Then
                    w.Write(JP)
                    w.Write(BlocksPadding(JP, 1))
                    w.Write(BlocksPadding(JP, 2))
                    w.Write(BlocksPadding(JP, 3))
                    w.Write(BlocksPadding(JP, 4))
                End If
            Next
            JP = 0
            w.Write(JP)
            w.Write(BlocksPadding(JP, 1))
            w.Write(BlocksPadding(JP, 2))
            w.Write(BlocksPadding(JP, 3))
            w.Write(BlocksPadding(JP, 4))
        End If
        ' Column coordinates and boundary blocks are written only when columns exist. Boundary
        ' blocks are written only for a closed boundary.
        If NColumnsExisting > 0 Then
            w.Write(NUsersColumn)
            w.Write(BoundaryClosedStatus)
            For II = 1 To NColumnsExisting
                w.Write(ColumnsXY(II, 1))
                w.Write(ColumnsXY(II, 2))
            Next
            If BoundaryClosedStatus Then
                w.Write(NBoundaryBlocks)
                For II = 1 To NBoundaryBlocks
                    w.Write(BoundaryBlocksDat(II, 1))
                    w.Write(BoundaryBlocksDat(II, 2))
                    w.Write(BoundaryBlocksDat(II, 3))
                    w.Write(BoundaryBlocksDat(II, 4))
                Next
            End If
        End If
        xx.Close()
        ProjectSaved = True
        Exit Sub
' On any error the message is shown, the stream is closed if it was opened, and ProjectSaved keeps
' its previous value.
PL0ERR: MsgBox("Unable to save all data. Unknown I/O error. File may be read-only.")
        If xx IsNot Nothing Then xx.Close()

    End Sub

    ''' <summary>
    ''' Text version of the project save, with the same field order as the binary save minus the
    ''' marker. WriteLine quotes strings and writes Booleans as #TRUE#/#FALSE#, and NColumnsExisting
    ''' shares one line with the reference point.
    ''' </summary>
    Public Sub SavePL0(ByVal FN As String)

        Dim II, JJ As Short

        Title = VIPMainForm.TextTitle.Text
        If VIPMainForm.OptionNorm0.Checked Then RalbeVoIOBJ = 1
        If VIPMainForm.OptionNorm1.Checked Then RalbeVoIOBJ = 2
        If VIPMainForm.OptionNorm2.Checked Then RalbeVoIOBJ = 3
        RalbeVoOrder = CInt(Val(VIPMainForm.ComboBoxSeed.Text))
        If LoopSeedFlag = 1 Then RalbeVoOrder = -1
        If VIPMainForm.OptionCost0.Checked Then RalbeVoWeight = 0.0
        If VIPMainForm.OptionCost1.Checked Then RalbeVoWeight = Val(VIPMainForm.TextWeight.Text)
        If (RalbeVoWeight < 0.000001 And ConSym = True) Then RalbeVoFunction = 1
        If (RalbeVoWeight < 0.000001 And ConSym = False) Then RalbeVoFunction = 2
        If RalbeVoWeight > 0.000001 And ConSym = True Then RalbeVoFunction = 3
        If RalbeVoWeight > 0.000001 And ConSym = False Then RalbeVoFunction = 4

        ' FileClose with no arguments closes every file opened with FileOpen, not only file 1.
        FileClose()
        FileClose(1)
        FileOpen(1, FN, OpenMode.Output)

        WriteLine(1, Title)
        If PaddingPresent Then
            WriteLine(1, -Nblocks)
        Else
            WriteLine(1, Nblocks)
        End If
        WriteLine(1, RalbeVoIOBJ)
        WriteLine(1, RalbeVoOrder)
        WriteLine(1, RalbeVoWeight)
        WriteLine(1, RalbeVoEnclosure)
        WriteLine(1, RalbeVoFunction)

        For II = 1 To Nblocks
            For JJ = 0 To 16
                Write(1, BlocksDat(II, JJ))
            Next
            WriteLine(1, BlocksDat(II, 17) + ForbiddenAreaModules(II) * 10)
        Next
        WriteLine(1, ConSym)

        For II = 1 To Nblocks
            For JJ = 1 To Nblocks - 1
                Write(1, MatrixFlow(II, JJ))
            Next
            WriteLine(1, MatrixFlow(II, Nblocks))
        Next

        For II = 1 To Nblocks
            For JJ = 1 To Nblocks - 1
                Write(1, MatrixUnit(II, JJ))
            Next
            WriteLine(1, MatrixUnit(II, Nblocks))
        Next

        WriteLine(1, RalbeVoNBounds)
        For II = 1 To RalbeVoNBounds
            WriteLine(1, RalbeVoBoundPair(II, 1), RalbeVoBoundPair(II, 2), RalbeVoBoundValue(II))
        Next

        WriteLine(1, NDiscreteSets)
        For II = 1 To NDiscreteSets
            WriteLine(1, NDiscI(II))
            For JJ = 1 To NDiscI(II) - 1
                Write(1, Discrete(II, JJ))
            Next
            WriteLine(1, Discrete(II, NDiscI(II)))
        Next

        WriteLine(1, NColumnsExisting, RalbeVoPointX, RalbeVoPointY)

        Dim JP As Short
        If PaddingPresent Then
            For JP = 1 To Nblocks
                If BlocksPadding(JP, 1) > 0 Or BlocksPadding(JP, 2) > 0 Or BlocksPadding(JP, 3) > 0 Or BlocksPadding(JP, 4) > 0 Then
                    WriteLine(1, JP, BlocksPadding(JP, 1), BlocksPadding(JP, 2), BlocksPadding(JP, 3), BlocksPadding(JP, 4))
                End If
            Next
            JP = 0
            WriteLine(1, JP, BlocksPadding(JP, 1), BlocksPadding(JP, 2), BlocksPadding(JP, 3), BlocksPadding(JP, 4))
        End If

        If NColumnsExisting > 0 Then
            WriteLine(1, NUsersColumn)
            WriteLine(1, BoundaryClosedStatus)
            For II = 1 To NColumnsExisting
                WriteLine(1, ColumnsXY(II, 1), ColumnsXY(II, 2))
            Next
            If BoundaryClosedStatus Then
                WriteLine(1, NBoundaryBlocks)
                For II = 1 To NBoundaryBlocks
                    WriteLine(1, BoundaryBlocksDat(II, 1), BoundaryBlocksDat(II, 2), BoundaryBlocksDat(II, 3), BoundaryBlocksDat(II, 4))
                Next
            End If
        End If

        FileClose(1)
        ProjectSaved = True

    End Sub

    ''' <summary>
    ''' Returns the module's outer upper-left and bottom-right corners (names ending in p) from its
    ''' centre and size. It also returns the inner corners, each moved inward by that side's
    ''' padding. Example: centre (10,10), size 4x2, right padding 1, top 0.5, left 0.5, bottom 0:
    ''' outer (8,11)/(12,9) and inner (8.5,10.5)/(11,9).
    ''' </summary>
    Public Sub GetULCBRC(ByVal IB As Single, ByRef xulp As Single, ByRef yulp As Single, ByRef xbrp As Single, ByRef ybrp As Single, ByRef xul As Single, ByRef yul As Single, ByRef xbr As Single, ByRef ybr As Single)

        Dim XO, YO, DX, DY As Single

        XO = XYcen(CInt(IB), 1)
        YO = XYcen(CInt(IB), 2)
        DX = XYdim(CInt(IB), 1)
        DY = XYdim(CInt(IB), 2)
        xulp = XO - DX / 2 : yulp = YO + DY / 2
        xbrp = XO + DX / 2 : ybrp = YO - DY / 2
        xul = xulp + BlocksPadding(CInt(IB), 3) : yul = yulp - BlocksPadding(CInt(IB), 2)
        xbr = xbrp - BlocksPadding(CInt(IB), 1) : ybr = ybrp + BlocksPadding(CInt(IB), 4)

    End Sub

    ''' <summary>
    ''' Removes the first entry equal to TermToDelete from the 1-based list by shifting later
    ''' entries down one place, then decrements NArray. Arrays are reference types, so the caller
    ''' sees the change. Example: [5,7,9] with 7 removed becomes [5,9] and NArray becomes 2.
    ''' </summary>
    Public Sub DeleteSort(ByVal Array1() As Single, ByRef NArray As Integer, ByVal TermToDelete As Single)

        Dim IDelete As Integer

        If NArray = 0 Then Exit Sub
        For K = 1 To NArray
            If Array1(K) = TermToDelete Then IDelete = K : Exit For
        Next
        For K = IDelete To NArray - 1
            Array1(K) = Array1(K + 1)
        Next
        NArray = NArray - 1

    End Sub

    ''' <summary>
    ''' Counts occurrences of Chars that may overlap, testing every start position. Example: "aaa"
    ''' contains "aa" twice.
    ''' </summary>
    Public Function CharCount(ByVal OrigString As String, ByVal Chars As String, Optional ByVal CaseSensitive As Boolean = False) As Long

        Dim CmpType As Byte
        Dim CurrChars As String
        Dim MatchCount As Long
        Dim LenStr As Long
        Dim LenCharString As Long
        Dim endPos As Long
        Dim StartPos As Long

        Select Case OrigString
            Case ""
                GoTo CharCountExit
            Case Else
                LenStr = Len(OrigString)
                LenCharString = Len(Chars)

                ' Last start pos for checking Chars:
                endPos = LenStr - LenCharString + 1

                ' Determine the type of comparison.
                CmpType = IIf(CaseSensitive, vbBinaryCompare, vbTextCompare)

                ' Loop through string:
                For StartPos = 1 To endPos
                    ' Get current substring to compare.
                    CurrChars = Mid(OrigString, StartPos, LenCharString)
                    ' If current substring matches, increment the count.
                    If StrComp(CurrChars, Chars, CmpType) = 0 Then
                        MatchCount = MatchCount + 1
                    End If
                Next
                ' Return the count.
                CharCount = MatchCount
        End Select

        Exit Function

' An empty OrigString jumps here, and the function returns its default value of 0.
CharCountExit:

    End Function

End Module
