' Builds crystal shapes by applying symmetry operations to point sets, and converts textual
' symmetry-operation records into general-position coordinate strings. The two 斜方晶230 routines
' share one pattern: reset the working sets, move the selected symmetry element to the origin,
' apply the operation from set 1 into set 2, move back, merge into the face set and replot. The
' file readers feed each line to a parser, and SOBegin splits each line into up to three tokens in
' SO2GT. SO2GTParsec resolves those tokens into a table row and translation parts, and SOFindFinal
' and SoFind assemble the final "x,y,z"-style string.
Imports System.Math
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Applies the mirror or glide plane selected by M230Select, whose first three characters pick
    ''' the plane normal (AB) and its offset, and whose characters from the fifth on are passed to
    ''' the glide step.
    ''' </summary>
    Private Sub 斜方晶230M()
        ' MaxSteps caps how many symmetry steps run; after ten calls this and 斜方晶230S return
        ' immediately without touching the point sets.
        MaxSteps = MaxSteps + 1
        If MaxSteps > 10 Then Exit Sub

        Dim AB As String = ""
        No1 = 0
        No2 = 0
        No3 = 0
        UaddFTo1()

        NoF = 0
        Dim xxyy As String
        ' Keeps everything after the fourth character, for example "0xx m" gives "m".
        xxyy = Mid(M230Select, 5, Len(M230Select) - 4)
        Dim AQHA0 As String
        Dim DX, DY, DZ As Single
        DX = 0 : DY = 0 : DZ = 0
        ' In the b-unique monoclinic setting only x0x and xqx are recognised; any other code
        ' leaves AB empty and the offset at zero.
        If 單斜晶系bc = "b" And BLselect = "單斜晶" Then
            AQHA0 = Mid(M230Select, 1, 3)
            If AQHA0 = "x0x" Then
                AB = "z"
                DX = 0 : DY = 0 : DZ = 0
            ElseIf AQHA0 = "xqx" Then
                AB = "z"
                ' Offsets are fractions of a row of RRR3, so "xqx" places the plane a quarter of
                ' the way along the second lattice vector: DX = RRR3(2,1)/4.
                DX = RRR3(2, 1) / 4
                DY = RRR3(2, 2) / 4
                DZ = RRR3(2, 3) / 4
            End If
        Else
            AQHA0 = Mid(M230Select, 1, 3)
            If AQHA0 = "0xx" Then
                AB = "x"
                DX = 0 : DY = 0 : DZ = 0
            ElseIf AQHA0 = "qxx" Then
                AB = "x"
                DX = RRR3(1, 1) / 4
                DY = RRR3(1, 2) / 4
                DZ = RRR3(1, 3) / 4
            ElseIf AQHA0 = "hxx" Then
                AB = "x"
                DX = RRR3(1, 1) / 2
                DY = RRR3(1, 2) / 2
                DZ = RRR3(1, 3) / 2
            ElseIf AQHA0 = "1xx" Then
                AB = "x"
                DX = RRR3(1, 1) / 8
                DY = RRR3(1, 2) / 8
                DZ = RRR3(1, 3) / 8
            ElseIf AQHA0 = "x0x" Then
                AB = "y"
                DX = 0 : DY = 0 : DZ = 0
            ElseIf AQHA0 = "xqx" Then
                AB = "y"
                DX = RRR3(2, 1) / 4
                DY = RRR3(2, 2) / 4
                DZ = RRR3(2, 3) / 4
            ElseIf AQHA0 = "xhx" Then
                AB = "y"
                DX = RRR3(2, 1) / 2
                DY = RRR3(2, 2) / 2
                DZ = RRR3(2, 3) / 2
            ElseIf AQHA0 = "x1x" Then
                AB = "y"
                DX = RRR3(2, 1) / 8
                DY = RRR3(2, 2) / 8
                DZ = RRR3(2, 3) / 8
            ElseIf AQHA0 = "xx0" Then
                AB = "z"
                DX = 0 : DY = 0 : DZ = 0
            ElseIf AQHA0 = "xxh" Then
                AB = "z"
                DX = RRR3(3, 1) / 2
                DY = RRR3(3, 2) / 2
                DZ = RRR3(3, 3) / 2
            ElseIf AQHA0 = "xxq" Then
                AB = "z"
                DX = RRR3(3, 1) / 4
                DY = RRR3(3, 2) / 4
                DZ = RRR3(3, 3) / 4
            ElseIf AQHA0 = "xx1" Then
                AB = "z"
                DX = RRR3(3, 1) / 8
                DY = RRR3(3, 2) / 8
                DZ = RRR3(3, 3) / 8
            ElseIf AQHA0 = "xx3" Then
                AB = "z"
                ' "xx3" gives three eighths along the third vector, for example RRR3(3,3) = 8
                ' gives DZ = 3.
                DX = RRR3(3, 1) / 8 * 3
                DY = RRR3(3, 2) / 8 * 3
                DZ = RRR3(3, 3) / 8 * 3
            ElseIf AQHA0 = "00x" Then
                AB = "g"
                DX = 0 : DY = 0 : DZ = 0
            ElseIf AQHA0 = "qqx" Then
                AB = "g"
                ' Diagonal planes ("g") are offset along the sum of the first two vectors; "qqx"
                ' uses (a+b)/8 and "hhx" uses (a+b)/4.
                DX = (RRR3(1, 1) + RRR3(2, 1)) / 8
                DY = (RRR3(1, 2) + RRR3(2, 2)) / 8
                DZ = (RRR3(1, 3) + RRR3(2, 3)) / 8
            ElseIf AQHA0 = "hhx" Then
                AB = "g"
                DX = (RRR3(1, 1) + RRR3(2, 1)) / 4
                DY = (RRR3(1, 2) + RRR3(2, 2)) / 4
                DZ = (RRR3(1, 3) + RRR3(2, 3)) / 4
            End If
        End If

        ' Shifting by -D puts the plane through the origin, so the glide can be applied about the
        ' origin; the matching +D shift below returns the copied points to the lattice frame.
        ' Dropping either shift moves the image off the plane.
        D3Origin(Cmatrix)
        D3Translation(-DX, -DY, -DZ)
        D3ChangeCoordinateStay(No1, Attri1, xYz1)

        Uadd1To1Glide(AB, xxyy)
        Uadd1To2()

        D3Origin(Cmatrix)
        D3Translation(DX, DY, DZ)
        D3ChangeCoordinateStay(No2, Attri2, xYz2)

        ' Set 2 is merged into the face set, then copied to Fp, and the window title shows the
        ' resulting point count NoFp before replotting.
        Uadd2ToFWithDelete()
        UaddFToFp()
        Me.Text = "  晶形與平面展開   示範大學   王大明    Nopoint=" & NoFp
        AllPlot()

    End Sub

    ''' <summary>
    ''' Applies a rotation, screw or inversion operation about a point whose fractional coordinates
    ''' are coded by the first three characters of S230Select.
    ''' </summary>
    Private Sub 斜方晶230S()
        MaxSteps = MaxSteps + 1
        If MaxSteps > 10 Then Exit Sub

        Dim H0 As Integer
        Dim x0 As Single, y0 As Single, z0 As Single
        Dim x00, y00, z00 As Single
        Dim xxyy As String
        No1 = 0
        No2 = 0
        No3 = 0
        UaddFTo1()

        NoF = 0
        T01q3h(Mid(S230Select, 1, 1), x0)
        T01q3h(Mid(S230Select, 2, 1), y0)
        T01q3h(Mid(S230Select, 3, 1), z0)
        ' Converts the fractional point to Cartesian by summing the lattice rows: (1/2,0,0) gives
        ' x00 = RRR3(1,1)/2, y00 = RRR3(1,2)/2, z00 = RRR3(1,3)/2.
        x00 = RRR3(1, 1) * x0 + RRR3(2, 1) * y0 + RRR3(3, 1) * z0
        y00 = RRR3(1, 2) * x0 + RRR3(2, 2) * y0 + RRR3(3, 2) * z0
        z00 = RRR3(1, 3) * x0 + RRR3(2, 3) * y0 + RRR3(3, 3) * z0

        D3Origin(Cmatrix)
        D3Translation(-x00, -y00, -z00)
        D3ChangeCoordinateStay(No1, Attri1, xYz1)
        H0 = Len(S230Select)
        ' xxyy takes everything from the sixth character on, so its length is H0-5; the fourth
        ' character is not read.
        xxyy = Mid(S230Select, 6, H0 - 6 + 1)
        ' An "I" in the fifth character first sets RGx, RGy and RGz from the next three characters
        ' and then applies the "g3" variant.
        If Mid(S230Select, 5, 1) = "I" Then
            Dim jjn As Integer
            checkxyz(Mid(xxyy, 1, 1), RGx)
            checkxyz(Mid(xxyy, 2, 1), RGy)
            checkxyz(Mid(xxyy, 3, 1), RGz)
            Uadd1To2RxyzI("g3")
        Else
            ' H0-6 is one less than the length of xxyy: 0 means a two-character code such as "3*"
            ' read from characters five and six, 1 means a rotation code, and 2 means a screw code
            ' when the sixth character is a, b or c, otherwise a rotation code. Any other length
            ' adds nothing to set 2.
            Select Case H0 - 6
                Case 0
                    Dim AQHA0 As String
                    AQHA0 = Mid(S230Select, 5, 2)
                    If AQHA0 = "1*" Then                    '沒有次序性  1*,3*,4*,6*
                        Uadd1To2RxyzI("z1")
                    ElseIf AQHA0 = "3*" Then
                        Uadd1To2RxyzI("z3")
                    ElseIf AQHA0 = "6*" Then
                        Uadd1To2RxyzI("z6")
                    ElseIf AQHA0 = "4*" Then
                        Uadd1To2RxyzI("z4")
                    End If
                Case 1
                    Uadd1To2Rxyz(xxyy)
                Case 2
                    If Mid(S230Select, 6, 1) = "a" Or Mid(S230Select, 6, 1) = "b" Or Mid(S230Select, 6, 1) = "c" Then
                        Uadd1To2Screw(xxyy)
                    Else
                        Uadd1To2Rxyz(xxyy)
                    End If
            End Select
        End If

        D3Origin(Cmatrix)
        D3Translation(x00, y00, z00)
        D3ChangeCoordinateStay(No2, Attri2, xYz2)

        Uadd2ToFWithDelete()
        UaddFToFp()
        Me.Text = "  晶形與平面展開   示範大學   王大明    Nopoint=" & NoFp
        AllPlot()

    End Sub


    Private Sub ReadSymmetryOperation()
    End Sub

    ''' <summary>
    ''' Reads CrystalInf\GT2SO.txt from the current directory line by line into GTBegin; this and
    ''' SO2GTriplets both use file number 1, so neither may run while that number is open elsewhere.
    ''' </summary>
    Private Sub GT2SOperation()
        Dim a As String
        Dim GT2S As String = CurDir() & "\CrystalInf\GT2SO.txt"

        FileOpen(1, GT2S, OpenMode.Input)
        Do Until EOF(1)
            a = LineInput(1)
            GTBegin(a)
        Loop

        FileClose(1)
    End Sub
    Private Sub SO2GTriplets()
        Dim a As String
        Dim SO2G As String = CurDir() & "\CrystalInf\SO2GT.txt"

        FileOpen(1, SO2G, OpenMode.Input)
        Do Until EOF(1)
            a = LineInput(1)
            SOBegin(a)
        Loop
        FileClose(1)
    End Sub

    ''' <summary>
    ''' A leading "H" is stripped before parsing, and a line starting with an apostrophe is skipped
    ''' entirely as a comment.
    ''' </summary>
    Private Sub SOBegin(ByVal dummy As String)
        Dim k, m0 As Integer
        Dim StringA, StringB As String
        Dim b As String
        b = ""

        If Mid(dummy, 1, 1) = "H" Then
            b = "H"
            dummy = Trim(Mid(dummy, 2, Len(dummy) - 1))
        End If

        If Mid(dummy, 1, 1) <> "'" Then
            StringB = "" : m0 = 0
            '以下是拉平
            SO2GT(1) = "" : SO2GT(2) = "" : SO2GT(3) = ""
            ' Spaces and semicolons separate tokens, runs of separators produce no empty tokens,
            ' and an apostrophe ends the line, so "m x,y,z ' note" yields SO2GT(1)="m" and
            ' SO2GT(2)="x,y,z".
            For k = 1 To Len(dummy)
                StringA = Mid(dummy, k, 1)
                Select Case StringA
                    Case "'"
                        Exit For
                    Case " ", ";"
                        If StringB <> "" Then
                            m0 = m0 + 1
                            SO2GT(m0) = StringB
                            StringB = ""
                        End If
                    Case Else
                        StringB = StringB & StringA
                End Select
            Next
            If StringB <> "" Then
                m0 = m0 + 1
                SO2GT(m0) = StringB
            End If
            ' The stored text is the line after the "H" prefix has been removed.
            SOperationString = dummy
            SO2GTParsec()
        End If
    End Sub


    ''' <summary>
    ''' Token 1 gives the operation symbol and its intrinsic translation G, token 2 gives the
    ''' element location ss, and the optional token 3 gives GS; G plus the translation WL from
    ''' SOFindwl becomes each coordinate's shift.
    ''' </summary>
    Private Sub SO2GTParsec()
        Dim k, m1 As Integer
        Dim StringA As String
        Dim G(3) As Single, WL(3) As Single
        Dim s3(3) As String
        Dim b, m0 As String
        Dim s1, s2 As String
        Dim wnum, aaaa As Integer
        Dim num1 As Object
        Dim GS(3) As String
        Dim ss(3) As String
        Dim num2, num3 As Object

        b = ""
        aaaa = 0
        m1 = 0 : m0 = ""
        ' In a form such as "g(1/2,1/2,0)" the text before "(" becomes the symbol, and each comma
        ' or ")" closes one component converted by SuVal into G.
        For k = 1 To Len(SO2GT(1))
            StringA = Mid(SO2GT(1), k, 1)
            Select Case StringA
                Case ",", ")"
                    m1 = m1 + 1
                    G(m1) = SuVal(m0)
                    m0 = ""
                Case "("
                    aaaa = 1
                    b = m0
                    m0 = ""
                Case " "
                    MsgBox("The format of" & SO2GT(1) & "is wrong")
                Case Else
                    m0 = m0 & StringA
            End Select

        Next
        ' Without parentheses the whole token is the symbol; glides a, b and c become mirror "m"
        ' with a half translation along their axis, so "a" gives G = (1/2,0,0).
        If aaaa = 0 Then
            b = m0
            Select Case b
                Case Is = "a"
                    G(1) = 1 / 2
                    G(2) = 0
                    G(3) = 0
                    b = "m"
                Case Is = "b"
                    G(1) = 0
                    G(2) = 1 / 2
                    G(3) = 0
                    b = "m"
                Case Is = "c"
                    G(1) = 0
                    G(2) = 0
                    G(3) = 1 / 2
                    b = "m"
                Case Else
                    G(1) = 0
                    G(2) = 0
                    G(3) = 0
            End Select
        End If
        ' n, d and g are looked up as "m" and t as "1", regardless of case; their translations
        ' come only from the parenthesised part.
        If LCase(b) = "n" Then b = "m"
        If LCase(b) = "d" Then b = "m"
        If LCase(b) = "g" Then b = "m"
        If LCase(b) = "t" Then b = "1"
        m1 = 0 : m0 = ""
        For k = 1 To Len(SO2GT(2))
            StringA = Mid(SO2GT(2), k, 1)
            Select Case StringA
                Case Is = ","
                    m1 = m1 + 1
                    ss(m1) = m0
                    m0 = ""
                Case Is = " "
                    MsgBox("The format of" & SO2GT(2) & "is wrong")
                Case Else
                    m0 = m0 & StringA
            End Select
        Next
        If m0 <> "" Then
            m1 = m1 + 1
            ss(m1) = m0
        End If
        s1 = SOFindSoInf1(b)
        s2 = SOFindSoInf2(ss)

        ' wnum selects the row of SoInf whose fourth column holds the coordinate terms used by
        ' SOFindFinal.
        wnum = SOFindW(s1, s2)
        num1 = SoFindNum2(ss(1))
        num2 = SoFindNum2(ss(2))
        num3 = SoFindNum2(ss(3))
        ' SO2GT(3) is cleared by SOBegin before each split, so a line with only two tokens leaves
        ' GS empty here.
        If SO2GT(3) <> "" Then
            m1 = 0 : m0 = ""
            For k = 1 To Len(SO2GT(3))
                StringA = Mid(SO2GT(3), k, 1)
                Select Case StringA
                    Case Is = ","
                        m1 = m1 + 1
                        GS(m1) = m0
                        m0 = ""
                    Case Is = " "
                        MsgBox("The format of" & SO2GT(3) & "is wrong")
                    Case Else
                        m0 = m0 & StringA
                End Select
            Next
            If m0 <> "" Then
                m1 = m1 + 1
                GS(m1) = m0
            End If
        End If
        SOFindwl(wnum, CStr(num1), CStr(num2), CStr(num3), GS, WL)   'Note : WL(1),WL(2),WL(3)  G(1),G(2),G(3) 
        s3(1) = SoFindNum2String((G(1) + WL(1)))
        s3(2) = SoFindNum2String((G(2) + WL(2)))
        s3(3) = SoFindNum2String((G(3) + WL(3)))

        SOFindFinal(s3, wnum)
    End Sub

    ''' <summary>
    ''' The terms in SoInf(wnum,4) are comma-separated, and the last one has no trailing comma, so
    ''' it is handled after the loop; j then indexes the three shifts in w.
    ''' </summary>
    Private Sub SOFindFinal(ByVal w() As String, ByVal wnum As Integer)
        Dim j, k As Integer
        Dim SuSunString As String

        j = 0 : SuSunString = ""
        For k = 1 To Len(SoInf(wnum, 4))
            Select Case Mid(SoInf(wnum, 4), k, 1)
                Case ","
                    j = j + 1
                    Gp(j) = SoFind(SuSunString, w(j))
                    SuSunString = ""
                Case Else
                    SuSunString = SuSunString & Mid(SoInf(wnum, 4), k, 1)
            End Select
        Next
        j = j + 1
        Gp(j) = SoFind(SuSunString, w(j))
        GPositionString = Gp(1) & "," & Gp(2) & "," & Gp(3)

    End Sub

    ''' <summary>
    ''' A two-character term becomes first, minus and lowercase second, so "xY" gives "x-y"; a lone
    ''' uppercase X, Y or Z means negative, so "Y" gives "-y".
    ''' </summary>
    Private Function SoFind(ByVal sustring As String, ByVal s As String) As String
        If Len(sustring) = 2 Then
            sustring = Mid(sustring, 1, 1) & "-" & LCase(Mid(sustring, 2, 1))
        Else
            If sustring = "X" Then sustring = "-x"
            If sustring = "Y" Then sustring = "-y"
            If sustring = "Z" Then sustring = "-z"
        End If
        ' A shift beginning with "-" is appended directly, "0" adds nothing, and any other shift
        ' gets "+": "Y" with "1/2" gives "-y+1/2".
        If Mid(s, 1, 1) = "-" Then
            Return sustring & s
        Else
            If s <> "0" Then
                Return sustring & "+" & s
            Else
                Return sustring
            End If
        End If
    End Function

End Class
