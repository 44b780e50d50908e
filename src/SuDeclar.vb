''' <summary>
''' Holds the program's shared state as module-level fields, structures and enums that other modules
''' read and write directly, plus one plane-geometry helper. Fixed-size arrays are declared by upper
''' bound, and groups of arrays share leading bounds, so one index can address matching rows across
''' them. No field here gets a starting value beyond the language defaults (zero, False, Nothing),
''' so callers must assign fields such as Deg2pi, Tmatrix and the axis components before the code
''' that reads them runs.
''' </summary>
Module SuDeclar
    ''' <summary>
    ''' Members are declared out of numeric order (空間群 1, 平面群 3, 點群 2), so declaration order is not
    ''' value order; no member is 0, which is the default of the Integer field 空間點平面群.
    ''' </summary>
    Public Enum 空平點
        空間群 = 1
        平面群 = 3
        點群 = 2
    End Enum

    Public SuFlag As Boolean
    Public pTest題數最多 As Integer
    Public pTest已有題數 As Integer
    ''' <summary>
    ''' Fields declared with Dim inside a Structure are public; being a value type, assigning SuFile
    ''' to another variable copies all seven fields, so changes made to that copy do not reach
    ''' SuFile.
    ''' </summary>
    Public Structure JouFile
        Dim Message As String
        Dim MessageComp As String

        Dim ExecutionPath As String
        Dim ExampleDirectoryName As String
        Dim ExampleDirectoryPath As String
        Dim FileName As String
        Dim FileNamePathWhole As String
        Dim FileChanged As Boolean

    End Structure
    Public SuFile As JouFile

    ''' <summary>
    ''' The Integer fields 般12折 and FlatPlotPatternTest carry the same names as the prefixes of the
    ''' JouIndex members, but they are plain integers, not JouIndex; Suindex is the module's single
    ''' instance.
    ''' </summary>
    Public Structure IndexLorderel
        Dim d12x As Single
        Dim d12y As Single
        Dim d12z As Single
        Dim d14x As Single
        Dim d14y As Single
        Dim d14z As Single
        Dim 般12折 As Integer
        Dim FlatPlotPatternTest As Integer
    End Structure

    ''' <summary>
    ''' Two groups share numbers: 般12折_一般 and FlatPlotPatternTest_23 are both 0, and 般12折_一折 and
    ''' FlatPlotPatternTest_15 are both 1, so a stored 0 or 1 cannot tell which group it came from,
    ''' and converting it back to a name does not reliably give the intended member.
    ''' </summary>
    Public Enum JouIndex
        般12折_一般 = 0
        般12折_一折 = 1
        般12折_二折 = 2
        FlatPlotPatternTest_23 = 0
        FlatPlotPatternTest_15 = 1
    End Enum

    Public Structure PlotParameter
        Dim Left As Single
        Dim Top As Single
        Dim Width As Single
        Dim Height As Single
        Dim Cx As Single
        Dim Cy As Single
        Dim Scale As Single
        Dim Title As String
        Dim Tx As Single
        Dim Ty As Single
        Dim BackColor As Color
    End Structure

    Public Structure SmallFig
        Dim Rratio As Single
        Dim Pattern As Single
        Dim Theda As Single
        Dim vertice As Single
    End Structure

    ''' <summary>
    ''' 般12折 is a String here but an Integer in IndexLorderel, so moving a value between the two
    ''' needs an explicit conversion.
    ''' </summary>
    Public Structure TestParameter
        Dim 第幾圖 As Integer
        Dim 幾邊形 As Integer
        Dim 來自立體平面 As String
        Dim 般12折 As String
    End Structure

    Public OffTempForStudent As Boolean
    Public Arrowd1 As Single
    Public Arrowd2 As Single
    Public Arrowlength As Single
    Public PointColor As String
    Public FlatContextMenuStrip As String
    Public FlatContexAppear As Boolean
    Public MakeTempjj As Integer
    Public NoFlatFaceMake As Integer
    Public FlatPointMake As Integer
    Public FlatEdgeMake As Integer
    Public pTest題號 As Integer
    Public pTest選項 As Integer
    Public pTestWidth As Single
    Public pTestP As TestParameter
    Public NoFlatFace As Integer
    Public FlatPoint As Integer
    Public FlatEdge As Integer
    Public Flat已連接面數 As Integer
    Public Flat有連接Edge As Integer
    Public iWidthL As Integer
    Public iWidthH As Integer
    ''' <summary>
    ''' Declared without bounds, ppF is Nothing until it is given an array with ReDim or assignment;
    ''' indexing it before that throws NullReferenceException.
    ''' </summary>
    Public ppF() As PointF
    Public NoppF As Integer
    Public PicOutWidth As Integer
    Public PicOutHeight As Integer
    ''' <summary>
    ''' These pen and brush fields start as Nothing and must be created before any drawing call uses
    ''' them.
    ''' </summary>
    Public penSet As Pen
    Public BrushString As SolidBrush
    Public Brushset As SolidBrush
    Public CNameOfForm As String
    Public ENameOfForm As String
    Public YNDrawStereoPG As Boolean
    ''' <summary>
    ''' Each BufferedGraphicsContext field pairs, by suffix, with the BufferedGraphics field after
    ''' it (Make, none, PG, MI, SymOp, 3, Net, Test); as module fields they live for the whole run
    ''' and are shared by every caller.
    ''' </summary>
    Public currentContextMake As BufferedGraphicsContext
    Public myBufferMake As BufferedGraphics
    Public currentContext As BufferedGraphicsContext
    Public myBuffer As BufferedGraphics
    Public currentContextPG As BufferedGraphicsContext
    Public myBufferPG As BufferedGraphics
    Public currentContextMI As BufferedGraphicsContext
    Public myBufferMI As BufferedGraphics
    Public currentContextSymOp As BufferedGraphicsContext
    Public myBufferSymOp As BufferedGraphics
    Public currentContext3 As BufferedGraphicsContext
    Public myBuffer3 As BufferedGraphics
    Public currentContextNet As BufferedGraphicsContext
    Public myBufferNet As BufferedGraphics
    Public currentContextTest As BufferedGraphicsContext
    Public myBufferTest As BufferedGraphics
    Public pTestScale As Single
    Public YNPlotErase As Boolean
    Public YNPlotStereoPG As Boolean
    Public StereoPGCx As Single
    Public StereoPGCy As Single
    Public StereoPGScale As Single
    Public StereoMillerCx As Single
    Public StereoMillerCy As Single
    Public StereoMillerScale As Single
    Public MillerSymOpCx As Single
    Public MillerSymOpCy As Single
    Public MillerSymOpScale As Single
    Public StereoPolyhedronCx As Single
    Public StereoPolyhedronCy As Single
    Public StereoPolyhedronScale As Single
    Public StereoPolyhedronScaleTemp As Single
    Public StereoNetCx As Single
    Public StereoNetCy As Single
    Public StereoNetScale As Single
    Public FlatpicMakeCx As Single
    Public FlatpicMakeCy As Single
    Public FlatpicMakeScale As Single
    Public StereoMode As String
    Public YNPlotFlatFigure As Boolean
    ''' <summary>
    ''' VectorDotAB2angle divides its radian result by this value, so it must be set to a nonzero
    ''' value before that function is called.
    ''' </summary>
    Public Deg2pi As Double
    Public MovePoint As Point
    Public YNPlotLattice As Boolean
    Public YNPlotMotif As Boolean
    Public GBOneStepText As String
    Public PlotStringX As Single
    Public PlotStringY As Single
    Public PlotStringAddy As Single
    Public PlotStringSize As Single
    Public MouseX As Integer
    Public MouseY As Integer
    Public NotesChange As Boolean
    Public StereoPText As String
    Public StereoFormTop As Object
    Public StereoFormLeft As Object
    Public StereoFormX As Object
    Public StereoFormY As Object
    Public ScaleWidthsu As Single
    Public ScaleHeightsu As Single
    ''' <summary>
    ''' FaceLineIntersection reads these through CSng as the x, y, z components of three axis
    ''' vectors (Raa, Rbb, Rcc); as Object they start as Nothing, which CSng turns into 0, and a
    ''' non-numeric value makes CSng throw InvalidCastException.
    ''' </summary>
    Public Raa1 As Object
    Public Raa2 As Object
    Public Raa3 As Object
    Public Rbb1 As Object
    Public Rbb2 As Object
    Public Rbb3 As Object
    Public Rcc1 As Object
    Public Rcc2 As Object
    Public Rcc3 As Object
    Public FlagGPx As Integer
    Public FlagGPy As Integer
    Public FlagGpz As Integer
    Public GPtorr As Single
    Public GPx0 As Single
    Public GPy0 As Single
    Public GPz0 As Single
    Public GPxyzc As Single
    Public GPcount As Integer
    Public GPTotal As Integer
    Public FlagDummy As Integer
    Public 線No As Integer
    Public 線序No As Integer
    Public FlagH As String
    Public SOperationString As String
    Public GPositionString As String
    Public cryID As Object
    Public YN2D3D As Integer
    Public InIx As Single
    Public InIy As Single
    Public InIz As Single
    Public DistanceNo As Integer
    Public DisPlotDataNo As Integer
    Public YN晶體結構 As Integer
    Public 晶體結構ID As String
    Public YN晶體結構ColorSorting As Integer
    Public cspA As Object
    Public cspB As Object
    Public cspC As Object
    Public cspα As Object
    Public cspβ As Object
    Public cspγ As Object
    Public PlotSmallCubic As Integer
    Public CubicScale As Object
    Public String230 As String
    Public Del230 As Integer
    Public M230Select As String
    Public S230Select As String
    Public NoStep As Integer
    Public NoStepCount As Object
    Public NoAtomS As Integer
    Public NoAtom As Integer
    Public PI As Single
    Public aTheda As Single
    Public bTheda As Single
    Public ExpconstX As Single
    Public ExpconstY As Single
    Public ExpDconstX As Single
    Public ExpDconstY As Single
    Public ExpPicoutTx As Single
    Public YNDisplayNotes As Integer
    Public QBnoSu As Integer
    Public drawline As Single
    Public drawlinex1 As Single
    Public drawliney1 As Single
    Public drawlinex2 As Single
    Public drawliney2 As Single
    Public needfff As Integer
    Public YN單步操作 As Integer
    Public SYM1 As Single
    Public IPlot As Integer
    Public PlotBL As Integer
    Public rotationtheda As Integer
    Public axisLength As Single
    Public PlotNo As Integer
    Public YN連續模擬 As Integer
    Public YN連續模擬No As Integer
    Public IchoiceSu As Integer
    Public SgNo As Integer
    Public PGNO As Integer
    Public 單斜晶系bc As String
    Public ColorChange As Integer
    Public t3x As Single
    Public t3y As Single
    Public t3z As Single
    Public facex As Single
    Public faceY As Single
    Public faceZ As Single
    Public NoNorm As Single
    Public NoNorm1 As Single
    Public NoNorm2 As Single
    Public ColorXYZIndex As String
    Public MotifSelectId As String
    Public NoTest As Integer
    Public NoOfNeedFace As Integer
    Public NoOfface3 As Integer
    Public NoOfface1 As Integer
    Public idFace As Integer
    Public NoOfface2 As Integer
    Public NoOfface1b As Integer
    Public idFaceb As Integer
    Public NoOfface2b As Integer
    Public NoOfFace As Integer
    Public YNplotFace As Integer
    Public NoOfForm As Integer
    Public FormName As String
    ''' <summary>
    ''' These Single fields are separate from the Object fields Raa1 to Rcc3; FaceLineIntersection
    ''' reads only the Object ones.
    ''' </summary>
    Public Ra1 As Single
    Public Ra2 As Single
    Public Ra3 As Single
    Public Rb1 As Single
    Public Rb2 As Single
    Public Rb3 As Single
    Public Rc1 As Single
    Public Rc2 As Single
    Public Rc3 As Single
    Public Ra1n As Single
    Public Ra2n As Single
    Public Ra3n As Single
    Public Rb1n As Single
    Public Rb2n As Single
    Public Rb3n As Single
    Public Rc1n As Single
    Public Rc2n As Single
    Public Rc3n As Single
    Public MillerSelect As String
    Public MillerSelectNo As Integer
    Public PGselect As String
    Public PGselectDetail As String
    Public BLPIFC As String
    Public BLselect As String
    Public SGselect As String
    Public SGselectNo As Integer
    Public Motif選擇 As String
    Public Umotif As Integer
    Public UMotif選擇 As String
    Public NoPoint As Integer
    Public Ufill As Integer
    Public Ucolor As Integer
    Public Uwidth As Integer
    Public Ustyle As Integer
    Public Uscale As Single
    Public UTx As Single
    Public UTy As Single
    Public UTz As Single
    Public No1 As Integer
    Public No2 As Integer
    Public No3 As Integer
    Public NoP As Integer
    Public NoF As Integer
    Public no4 As Integer
    Public NoFS As Integer
    Public NoFp As Integer
    Public NoSymOp As Integer
    Public NoFBL As Integer
    Public NoBLp As Integer
    Public NoBLline As Integer
    Public MaxPoints As Integer
    Public MaxSteps As Integer
    Public NoRL As Integer
    Public NoRp As Integer
    Public YNplotReciprocal As Integer
    Public RGx As Single
    Public RGy As Single
    Public RGz As Single
    Public IdPlotFace1 As Integer
    Public IdPlotFace2 As Integer
    Public IdPlotFace3 As Integer
    Public picGP As PlotParameter
    Public picFP As PlotParameter
    Public picPP As PlotParameter
    Public SmallFlatMakeNo As Integer
    Public Suindex As IndexLorderel
    Public 點線面體 As Integer

    ''' <summary>
    ''' pTestS, pTestData, pTestPP and pTestPPSmall all have upper bound 99 first, so one question
    ''' index selects matching rows in each.
    ''' </summary>
    Public pTestS(99, 2) As Integer
    Public zMatrix(4, 4) As Single
    ''' <summary>
    ''' MakeTempjjj, with three j, is this array; MakeTempjj, with two, is a separate Integer field.
    ''' </summary>
    Public MakeTempjjj(96) As Integer
    Public FlatPPMake(96, 6, 2) As Single
    Public MakeFirstPP(10, 2) As Single
    ''' <summary>
    ''' With bounds 99, 5, 48, 6 and 3 this holds 100 × 6 × 49 × 7 × 4 = 823,200 Singles, about 3.3
    ''' MB, allocated when the module is first touched.
    ''' </summary>
    Public pTestData(99, 5, 48, 6, 3) As Single
    Public pTestPP(99, 5) As TestParameter
    ''' <summary>
    ''' FlatPP, FlatNeighbour, FlatFaceYes and the three Flat單向連接面 / Flat插點 arrays all have upper
    ''' bound 96 first, so one face index addresses the matching entry in each.
    ''' </summary>
    Public FlatPP(96, 6, 3) As Single
    Public FlatNeighbour(96, 6, 3) As Integer
    Public FlatFaceYes(96) As Boolean
    Public Flat單向連接面數(96) As Integer
    Public Flat單向連接面(96, 5) As Integer
    Public Flat插點(96, 5, 8, 2) As Single
    ''' <summary>
    ''' SuQBcolor and QBBrush each have 16 slots, 0 to 15, and run parallel by index.
    ''' </summary>
    Public SuQBcolor(15) As Color
    Public QBBrush(15) As Brush
    Public sinI(400) As Single
    Public cosI(400) As Single
    ''' <summary>
    ''' Written by FaceLineIntersection for indices 1 to 3, one per axis: 1 where a crossing was
    ''' found and 0 otherwise; index 0 is never written there.
    ''' </summary>
    Public AxisFlag(3) As Integer
    ''' <summary>
    ''' FaceLineIntersection fills components 1 to 3 with the crossing point here and the negated
    ''' plane normal in AxisFaceI; slot 4 of each row is not written by it.
    ''' </summary>
    Public AxisIPoint(3, 4) As Single
    Public AxisFaceI(3, 4) As Single
    Public Rabc(3, 3) As Single
    Public cc1(240) As Single
    Public cc2(240) As Single
    Public cc3(240) As Single
    Public GP2Dstring(32) As String
    Public GPPlot(4000) As Integer
    Public GPTHString(12, 2) As String
    Public GPThNum(12, 2) As Object
    Public GPNumTH(5) As Single
    Public GPStringTH(5) As String
    Public GPString(7) As String
    Public GPNum(7) As Single
    Public GPResult(3) As String
    Public GPosition(196) As String
    ''' <summary>
    ''' 線, 線屬性 and 線序 share the bounds (1000, 3), so one line index addresses the value, its
    ''' attributes and its order entry together.
    ''' </summary>
    Public 線(1000, 3) As Single
    Public 線屬性(1000, 3) As Integer
    Public 線序(1000, 3) As Integer
    Public SoInf(72, 7) As String
    Public SO2GT(5) As String
    Public N2S(21) As String
    Public ValN2S(21) As Single
    Public Gp(3) As String
    ''' <summary>
    ''' cryData and cryAtom share upper bound 200 first, so one crystal index selects a data row and
    ''' its atom table.
    ''' </summary>
    Public cryData(200, 11) As String
    Public cryAtom(200, 10, 4) As String
    ''' <summary>
    ''' With upper bound 230 each of these arrays has 231 slots, so numbers 1 to 230 can be used
    ''' directly as indices and slot 0 is left over.
    ''' </summary>
    Public AlternativeStep(230) As String
    Public ppPGSu(17) As String
    Public ppSGLorderel(230) As String
    Public ppSGSu(230) As String
    ''' <summary>
    ''' DisData, DisNo, DisPair and DisPlotData share upper bound 1000 first and run parallel by
    ''' index.
    ''' </summary>
    Public DisData(1000) As Double
    Public DisNo(1000) As Integer
    Public DisPair(1000) As String
    Public DisPlotData(1000, 4) As Integer
    Public N230(230) As String
    Public S230(4) As String
    Public OneStepCode(20) As String
    Public AtomS(120, 7) As String
    Public Atom(110) As String
    ''' <summary>
    ''' ChangeCoordinateFace2P uses rows and columns 1 to 4 of this matrix, so row 0 and column 0
    ''' play no part there.
    ''' </summary>
    Public Tmatrix(4, 4) As Single
    Public xx(500) As Single
    Public yy(500) As Single
    Public OtherW(31) As String
    Public Pt(4, 3) As Single
    Public NormXYZ(48, 3) As Single
    Public NormXYZ1(48, 3) As Single
    Public NormXYZ2(48, 3) As Single
    Public TestSu(100, 4) As Single
    Public NeedFace(200, 4) As Single
    Public NeedId(200, 4) As Integer
    Public plotface1YN(148) As Integer
    Public PlotFace3on1(148) As Integer
    Public jFace3(1000, 10, 4) As Single
    Public jPoint3(1000) As Integer
    ''' <summary>
    ''' Indexed as (face, vertex, coordinate); FaceLineIntersection reads only vertices 1 to 3,
    ''' coordinates 1 to 3, of faces 1 to NoOfface1, and Jpoint1 runs parallel by face.
    ''' </summary>
    Public Jface1(500, 50, 4) As Single
    Public Jpoint1(500) As Integer
    Public Jface2(500, 50, 4) As Single
    Public JPoint2(500) As Integer
    Public jFace1b(500, 50, 4) As Single
    Public jPoint1b(500) As Integer
    Public jFace2b(500, 50, 4) As Single
    Public jPoint2b(500) As Integer
    Public jface(500, 50, 4) As Single
    Public jpoint(500) As Integer
    Public NameOfForm(48) As String
    Public ObjectC(30, 4) As Single
    Public Cmatrix(4, 4) As Single
    Public UR(3) As String
    ''' <summary>
    ''' Each 8000 × 30 × 4 array here holds 8001 × 31 × 5 = 1,240,155 Singles, about 5 MB; six
    ''' arrays of this shape (xYz1, xYz2, xYz3, xYzF, xYzFp, xYzP) come to roughly 30 MB.
    ''' </summary>
    Public xYz1(8000, 30, 4) As Single
    Public Attri1(8000, 5) As Integer
    Public xYz2(8000, 30, 4) As Single
    Public Attri2(8000, 5) As Integer
    Public xYz3(8000, 30, 4) As Single
    Public Attri3(8000, 5) As Integer
    Public xYzBLline(4000, 30, 4) As Single
    Public AttriBLline(4000, 5) As Integer
    ''' <summary>
    ''' The second bound is 1, so besides slot 0 each row has a single point slot, unlike the 30
    ''' slots of the other xYz arrays.
    ''' </summary>
    Public xYzBLp(4000, 1, 4) As Single
    Public AttriBLp(4000, 5) As Integer
    Public xYzFBL(4000, 2, 4) As Single
    Public AttriFBL(4000, 5) As Integer
    Public xYzRL(1000, 2, 4) As Single
    Public xYzRp(1000, 1, 4) As Single
    Public xYz4(1000, 30, 4) As Single
    Public Attri4(1000, 5) As Integer
    Public sur(50, 3) As Single
    Public xYzF(8000, 30, 4) As Single
    Public AttriF(8000, 5) As Integer
    Public xYzFp(8000, 30, 4) As Single
    Public AttriFp(8000, 5) As Integer
    Public xYzFS(1000, 30, 4) As Single
    Public AttriFS(1000, 5) As Integer
    Public xYzSymOp(4000, 30, 4) As Single
    Public AttriSymOp(4000, 5) As Integer
    ''' <summary>
    ''' ChangeCoordinateFace2P writes here at the same face and vertex index as its input; its
    ''' vertex bound is 30, while the Jface arrays allow 50.
    ''' </summary>
    Public xYzP(8000, 30, 4) As Single
    Public 畫序(8000) As Integer
    Public RRR3(3, 3) As Single
    Public r3(3) As Single
    Public αβγ(3) As Single
    Public Reci(3, 3) As Single
    Public recir3(3) As Single
    Public Rαβγ(3) As Single
    Public Floodxy(100, 3) As Single
    Public SAngle(48) As Single
    Public SIndex(48) As Integer
    ''' <summary>
    ''' SmallStereo and SmallFlatMake share the bounds (99, 9); every SmallFig field is a Single,
    ''' including Pattern and vertice.
    ''' </summary>
    Public SmallStereo(99, 9) As SmallFig
    Public SmallFlatMake(99, 9) As SmallFig
    Public pTestPPSmall(99, 5, 48, 9) As SmallFig
    Public Four(4, 3) As Single

    ''' <summary>
    ''' Values are 體 0, 點 1, 面 2, so the default 0 of an Integer field read against this enum means
    ''' 體.
    ''' </summary>
    Public Enum 點面體
        體 = 0
        點 = 1
        面 = 2
    End Enum
    Public 空間點平面群 As Integer
    Public PlotFlag As Integer
    Public SymOpDataStoreYN As Boolean
    Public SymOpMirrorSortYN As Boolean
    Public SymOpMirrorSortData As Boolean
    ''' <summary>
    ''' SymOpIDs, declared below, has the same upper bound 30 as the first dimension of this array.
    ''' </summary>
    Public SymOpData(30, 17, 2) As Double
    Public SymOpTotal As Integer
    ''' <summary>
    ''' Values are PG 0, MI 1 and SymOp 2; PlotFlag is declared Integer, not PFlag, and its default
    ''' 0 equals PG.
    ''' </summary>
    Public Enum PFlag
        PG
        MI
        SymOp
    End Enum
    ''' <summary>
    ''' Members take the implicit values 0 to 8 in order, so the default ID of a fresh SymIDs is
    ''' 二圓弧.
    ''' </summary>
    Public Enum SymOpID
        二圓弧
        三角形
        四角形
        六角形
        鏡面
        逆射中心
        三角形逆
        四角形逆
        六角形逆
    End Enum
    Public Structure SymIDs
        Dim NoOfData As Integer
        Dim ID As SymOpID
    End Structure
    Public SymOpIDs(30) As SymIDs

    ''' <summary>
    ''' Returns the angle at (x0, y0) between the rays to (x1, y1) and (x2, y2) as Acos of the
    ''' unit-vector dot product divided by Deg2pi. Left at its default 0, Deg2pi makes the result
    ''' infinite or NaN. For example, rays to (2, 0) and (0, 3) give a dot product of 0 and Acos of
    ''' π/2; with Deg2pi set to π/180 that is 90. The result runs from 0 to π/Deg2pi and carries no
    ''' sign for the direction of turn.
    ''' </summary>
    Public Function VectorDotAB2angle( _
        ByVal x0 As Double, _
        ByVal y0 As Double, _
        ByVal x1 As Double, _
        ByVal y1 As Double, _
        ByVal x2 As Double, _
        ByVal y2 As Double) As Double
        Dim d01 As Double
        Dim a10 As Double
        Dim b10 As Double
        Dim d02 As Double
        Dim a20 As Double
        Dim b20 As Double
        Dim dot As Double
        d01 = x1 - x0
        b10 = y1 - y0
        d02 = x2 - x0
        b20 = y2 - y0

        ' Each difference is divided by its length, reusing d01/b10 and d02/b20 for the unit
        ' components; if an end point equals (x0, y0), the length is 0, the components become NaN,
        ' the clamps below do not catch NaN, and the function returns NaN.
        a10 = Math.Sqrt(d01 ^ 2 + b10 ^ 2)
        d01 = d01 / a10
        b10 = b10 / a10
        a20 = Math.Sqrt(d02 ^ 2 + b20 ^ 2)
        d02 = d02 / a20
        b20 = b20 / a20
        ' the dot product of 2 normal vectors = cos of the angle between 2 vectors
        dot = d01 * d02 + b10 * b20
        ' Rounding can push the dot product of two unit vectors just past ±1, where Math.Acos
        ' returns NaN; clamping keeps collinear rays at Acos values 0 or π.
        If dot > 1 Then dot = 1 ' to avoid notation > 1 & < -1
        If dot < -1 Then dot = -1
        ' Cosin angle = DOT product M dot N / (|M|*|N|)=AB/(|A||B|)
        VectorDotAB2angle = Math.Acos(dot) / Deg2pi
    End Function
End Module
