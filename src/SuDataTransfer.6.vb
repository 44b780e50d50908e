' Builds and duplicates the faces of a drawing held in shared module-level groups 1, 2 and 3. Each
' group is an Attri table (column 0 type, 1 point count, 2 to 5 fill, colour, width, style) plus
' an xYz table of four values per point, with No1, No2 and No3 as face counts. A scaled motif is
' placed in group 1, then copied between groups through rotations, mirrors and glide shifts: these
' are built in the shared Cmatrix by D3Origin and the D3 helpers, and a D3ChangeCoordinate call
' applies them. The mirror routines use RGx, RGy, RGz both as their input normal and as MirrorG's
' scratch axis, so it must be normalised before any loop calls MirrorG.
Option Strict Off
Option Explicit On
Partial Module SuDataTransfer
	
	''' <summary>
	''' Removes repeated faces in place. The list is first copied into group 3, which is
	''' overwritten, then rebuilt, keeping a face only if no kept face with the same point count
	''' matches it. NoX returns the kept count. AttriX is ByVal, but as an array the caller still
	''' sees the rewritten rows.
	''' </summary>
	Sub UaddxToxDelete(ByRef NoX As Integer, ByVal AttriX(,) As Integer, ByRef xYzX(,,) As Single) '刪除對稱晶面
        Dim Distance1, Distance2 As Single
		Dim FaceType, Jno3(30), no9(30) As Integer
        Dim No, j, jP, JC As Integer
		
		If NoX = 0 Then
			Debug.Print("No data to F")
			Exit Sub
		End If
		
		No3 = 0
		For No = 1 To NoX
			'第一平面
			No3 = No3 + 1
			FaceType = AttriX(No, 0)
			' Negative type codes are counted in slot 0.
			If FaceType < 0 Then FaceType = 0
			Jno3(FaceType) = Jno3(FaceType) + 1
			For j = 0 To 5
				Attri3(No3, j) = AttriX(No, j)
			Next 
			For jP = 1 To AttriX(No, 1)
				xYz3(No3, jP, 1) = xYzX(No, jP, 1)
				xYz3(No3, jP, 2) = xYzX(No, jP, 2)
				xYz3(No3, jP, 3) = xYzX(No, jP, 3)
				xYz3(No3, jP, 4) = xYzX(No, jP, 4)
			Next 
		Next No
		
		' The first face is always kept and seeds the comparison list.
		NoX = 1
		For j = 0 To 5
			AttriX(NoX, j) = Attri3(1, j)
		Next 
		For jP = 1 To Attri3(1, 1)
			xYzX(NoX, jP, 1) = xYz3(1, jP, 1)
			xYzX(NoX, jP, 2) = xYz3(1, jP, 2)
			xYzX(NoX, jP, 3) = xYz3(1, jP, 3)
			xYzX(NoX, jP, 4) = xYz3(1, jP, 4)
		Next 
		'第二平面
		For No = 2 To No3
			For JC = 1 To NoX
				If Attri3(No, 1) = AttriX(JC, 1) Then
					If Attri3(No, 1) = 2 Then
                        Distance1 = (xYz3(No, 1, 1) - xYzX(JC, 1, 1)) ^ 2 + (xYz3(No, 1, 2) - xYzX(JC, 1, 2)) ^ 2 + (xYz3(No, 1, 3) - xYzX(JC, 1, 3)) ^ 2 '計算兩節點的距離
                        Distance2 = (xYz3(No, 2, 1) - xYzX(JC, 2, 1)) ^ 2 + (xYz3(No, 2, 2) - xYzX(JC, 2, 2)) ^ 2 + (xYz3(No, 2, 3) - xYzX(JC, 2, 3)) ^ 2
                        ' Sum of squared end gaps; for example, ends off by 0.01 and 0.02 on one
                        ' axis give 0.0001 + 0.0004, which counts as a repeat.
                        If Distance1 + Distance2 < 0.001 Then GoTo 22

                        ' Same test with one face's ends swapped, so a reversed two-point face
                        ' also counts as a repeat.
                        Distance1 = (xYz3(No, 1, 1) - xYzX(JC, 2, 1)) ^ 2 + (xYz3(No, 1, 2) - xYzX(JC, 2, 2)) ^ 2 + (xYz3(No, 1, 3) - xYzX(JC, 2, 3)) ^ 2 '計算兩節點的距離
                        Distance2 = (xYz3(No, 2, 1) - xYzX(JC, 1, 1)) ^ 2 + (xYz3(No, 2, 2) - xYzX(JC, 1, 2)) ^ 2 + (xYz3(No, 2, 3) - xYzX(JC, 1, 3)) ^ 2
                        If Distance1 + Distance2 < 0.001 Then GoTo 22
					Else
                        ' Faces with other point counts are matched on their first point alone.
                        If (xYz3(No, 1, 1) - xYzX(JC, 1, 1)) ^ 2 + (xYz3(No, 1, 2) - xYzX(JC, 1, 2)) ^ 2 + (xYz3(No, 1, 3) - xYzX(JC, 1, 3)) ^ 2 < 0.001 Then GoTo 22 '計算兩節點的距離
					End If
				End If
			Next JC
			' Reached only when no kept face matched, because GoTo 22 skips this append.
			NoX = NoX + 1
			For j = 0 To 5
				AttriX(NoX, j) = Attri3(No, j)
			Next 
			For jP = 1 To Attri3(No, 1)
				xYzX(NoX, jP, 1) = xYz3(No, jP, 1)
				xYzX(NoX, jP, 2) = xYz3(No, jP, 2)
				xYzX(NoX, jP, 3) = xYz3(No, jP, 3)
				xYzX(NoX, jP, 4) = xYz3(No, jP, 4)
			Next 
22:
		Next No
		
		For No = 1 To NoX '計算晶面數
			FaceType = AttriX(No, 0)
			If FaceType < 0 Then FaceType = 0
			no9(FaceType) = no9(FaceType) + 1
		Next 
	End Sub
	
	''' <summary>
	''' Mirrors (x1,y1,Z1) in the plane whose normal is (n1,n2,n3) and writes the result to
	''' x2,y2,Z2. n should be unit length so that CosRef is a true cosine. A vector at angle Theda
	''' to n is turned about the axis n × v by twice its angle to the plane: Theda 60 gives a 60
	''' turn, and Theda 120 gives a 60 turn about the reversed axis. The call overwrites RGx, RGy,
	''' RGz and Cmatrix.
	''' </summary>
	Sub MirrorG(ByVal x1 As Single, ByVal y1 As Single, ByVal Z1 As Single, ByRef x2 As Single, ByRef y2 As Single, ByRef Z2 As Single, ByRef n1 As Single, ByRef n2 As Single, ByRef n3 As Single)
		Dim Length As Single
		Dim Cos1, cos2, cos3, CosRef As Single
		Dim Theda As Single
		
		Length = Math.Sqrt(x1 * x1 + y1 * y1 + Z1 * Z1)
		' A zero vector is returned unchanged.
		If Length = 0 Then
			x2 = x1
			y2 = y1
			Z2 = Z1
			Exit Sub
		End If
		
		Cos1 = x1 / Length
		cos2 = y1 / Length
		cos3 = Z1 / Length
		
		CosRef = n1 * Cos1 + n2 * cos2 + n3 * cos3
		' A vector lying in the mirror plane is its own image.
		If CosRef = 0 Then
			x2 = x1
			y2 = y1
			Z2 = Z1
			Exit Sub
		End If
		
		' Clamps rounding overshoot so the arccosine stays in range.
		If CosRef > 1 Then CosRef = 1
		If CosRef < -1 Then CosRef = -1
		
		Theda = ArcCosLorderel(CosRef)
		If Theda = 90 Then
			x2 = x1
			y2 = y1
			Z2 = Z1
			Exit Sub
		ElseIf Theda < 0.03 Or Theda > 179.97 Then 
			x2 = -x1
			y2 = -y1
			Z2 = -Z1
			Exit Sub
		End If
		
		
		RGx = n2 * cos3 - n3 * cos2
		RGy = n3 * Cos1 - n1 * cos3
		RGz = n1 * cos2 - n2 * Cos1
		
		If Theda < 90 Then
			Theda = 2 * (90 - Theda)
		Else
			Theda = 2 * (Theda - 90)
			RGx = -RGx
			RGy = -RGy
			RGz = -RGz
		End If
		
		D3Origin(Cmatrix)
		
		D3RG(Theda)
		
		D3ChangeCoordinate(x1, y1, Z1, x2, y2, Z2)
	End Sub
	
	''' <summary>
	''' Mirrors each group-3 face in place through the plane normal to RG. No3 is recounted to its
	''' old value, so it equals No on each pass; attributes are unchanged.
	''' </summary>
	Sub UMirrorGStay3To3() '平面3鏡向
		Dim N1, N2, N3 As Single
		Dim No, jP, Jno3 As Integer
		Dim Rx, ry, Rz As Single
		
		' RG is copied before the loop because each MirrorG call overwrites it.
		NORM(RGx, RGy, RGz, N1, N2, N3)
		
		Jno3 = No3
		No3 = 0
		
		For No = 1 To Jno3
			No3 = No3 + 1
			For jP = 1 To Attri3(No, 1)
				Rx = xYz3(No, jP, 1)
				ry = xYz3(No, jP, 2)
				Rz = xYz3(No, jP, 3)
				MirrorG(Rx, ry, Rz, xYz3(No3, jP, 1), xYz3(No3, jP, 2), xYz3(No3, jP, 3), N1, N2, N3)
				
				xYz3(No3, jP, 4) = xYz3(No, jP, 4)
			Next 
		Next No
	End Sub
	
	''' <summary>
	''' Appends a mirrored copy of every group-2 face, doubling No2. The bound is held in Jno2 so
	''' the new faces are not mirrored again.
	''' </summary>
	Sub UMirrorGADD2To2() '平面2鏡向
		Dim N1, N2, N3 As Single
		Dim No, j, jP, Jno2 As Integer
		
		NORM(RGx, RGy, RGz, N1, N2, N3)
		
		Jno2 = No2
		For No = 1 To Jno2
			No2 = No2 + 1
			For j = 0 To 5
				Attri2(No2, j) = Attri2(No, j)
			Next 
			For jP = 1 To Attri2(No, 1)
				MirrorG(xYz2(No, jP, 1), xYz2(No, jP, 2), xYz2(No, jP, 3), xYz2(No2, jP, 1), xYz2(No2, jP, 2), xYz2(No2, jP, 3), N1, N2, N3)
				
				xYz2(No2, jP, 4) = xYz2(No, jP, 4)
			Next 
		Next No
	End Sub
	
	''' <summary>
	''' Late-bound variant that builds the motif itself: Motif() supplies ObjectC and NoPoint, the
	''' points are scaled, rotated by Cmatrix and shifted, and then Uadd1TR is called.
	''' </summary>
	Sub comUadd1TRA(ByVal cMotif As Object, ByVal cscale As Object, ByVal cTx As Object, ByVal cTy As Object, ByVal cTz As Object, ByVal temp As Object, ByVal cfill As Object, ByVal ccolor As Object, ByVal cwidth As Object, ByVal cstyle As Object, ByVal Rtemp As Object, ByVal cu1 As Object, ByVal cu2 As Object, ByVal cu3 As Object)
		UMotif選擇 = cMotif
		Uscale = cscale
		Ufill = cfill
		Ucolor = ccolor
		Uwidth = cwidth
		Ustyle = cstyle
		UR(1) = cu1
		UR(2) = cu2
		UR(3) = cu3
		No1 = No1 + 1
		Motif()
		Dim Fig As Single
		Dim jP As Integer
		For jP = 1 To NoPoint
			xYz1(No1, jP, 1) = ObjectC(jP, 1) * Uscale
			xYz1(No1, jP, 2) = ObjectC(jP, 2) * Uscale
			xYz1(No1, jP, 3) = ObjectC(jP, 3) * Uscale
			xYz1(No1, jP, 4) = 1
		Next 
		' A zero Umotif becomes a negative code from the scale; for example, scale 0.5 gives Fig
		' 50 and code −50.
		If Umotif = 0 Then
			Fig = Uscale * 100
			Umotif = CInt(-1 * Int(Fig))
		End If
		Attri1(No1, 0) = Umotif
		Attri1(No1, 1) = NoPoint
		Attri1(No1, 2) = Ufill
		Attri1(No1, 3) = Ucolor
		Attri1(No1, 4) = Uwidth
		Attri1(No1, 5) = Ustyle
		
		Dim j As Integer
		Dim Value As Single
		Dim AX As String
		Dim Lu As Integer
			
			D3Origin(Cmatrix)
			For j = 1 To 3
				' Each UR entry is an axis letter followed by an angle, so "y-30" gives D3RY(−30).
				' Empty entries are skipped, and a lone letter rotates by 0.
				Lu = Len(UR(j))
				If Lu <> 0 Then
					AX = LCase(Mid(UR(j), 1, 1))
					Value = Val(Mid(UR(j), 2, Lu - 1))
					If AX = "x" Then D3RX(Value)
					If AX = "y" Then D3RY(Value)
					If AX = "z" Then D3RZ(Value)
				End If
			Next j
			
			'移動
			For jP = 1 To NoPoint
				' Rotation comes before translation, so the shift itself is not rotated.
				D3ChangeCoordinateStay1(xYz1(No1, jP, 1), xYz1(No1, jP, 2), xYz1(No1, jP, 3))
				xYz1(No1, jP, 1) = xYz1(No1, jP, 1) + cTx
				xYz1(No1, jP, 2) = xYz1(No1, jP, 2) + cTy
				xYz1(No1, jP, 3) = xYz1(No1, jP, 3) + cTz
			Next 
			Uadd1TR()
	End Sub
	
	''' <summary>
	''' Stores the parameters in the shared U variables for Uadd1TR, then records the first point of
	''' face 1 as GPx0 to GPz0.
	''' </summary>
	Sub comUadd1TR(ByVal cMotif As String, ByVal cscale As Single, ByVal cTx As Single, ByVal cTy As Single, ByVal cTz As Single, ByVal temp As Single, ByVal cfill As Integer, ByVal ccolor As Integer, ByVal cwidth As Integer, ByVal cstyle As Integer, ByVal Rtemp As Single, ByVal cu1 As String, ByVal cu2 As String, ByVal cu3 As String)
		UMotif選擇 = cMotif
		Uscale = cscale
		UTx = cTx
		UTy = cTy
		UTz = cTz
		Ufill = cfill
		Ucolor = ccolor
		Uwidth = cwidth
		Ustyle = cstyle
		UR(1) = cu1
		UR(2) = cu2
		UR(3) = cu3
		
		Uadd1TR()
		GPx0 = xYz1(1, 1, 1)
		GPy0 = xYz1(1, 1, 2)
		GPz0 = xYz1(1, 1, 3)
	End Sub
	
	''' <summary>
	''' Adds a glide copy of group 1. Sxyz's first letter picks the shift from the RRR3 rows: a, b
	''' or c takes half a row, n takes half the sum of the two rows other than the mirror axis, and
	''' d, x, y or w take quarter sums. Mxyz picks the mirror. A letter matching no branch leaves
	''' the shift at zero.
	''' </summary>
	Sub Uadd1To1Glide(ByVal Mxyz As String, ByVal Sxyz As String)
		Dim No As Integer
		Dim X1 As Single = 0
		Dim Y1 As Single = 0
		Dim Z1 As Single = 0
		Dim Gxyz As Single
		Dim Kxyz, Jxyz, JXYZN As String
		
		Kxyz = LCase(Mid(Sxyz, 1, 1))
		If Kxyz = "a" Then
			X1 = RRR3(1, 1) / 2
			Y1 = RRR3(1, 2) / 2
			Z1 = RRR3(1, 3) / 2
		ElseIf Kxyz = "b" Then 
			X1 = RRR3(2, 1) / 2
			Y1 = RRR3(2, 2) / 2
			Z1 = RRR3(2, 3) / 2
		ElseIf Kxyz = "c" Then 
			X1 = RRR3(3, 1) / 2
			Y1 = RRR3(3, 2) / 2
			Z1 = RRR3(3, 3) / 2
		ElseIf Kxyz = "n" Then 
			Jxyz = LCase(Mxyz)
			If Jxyz = "x" Then
				X1 = (RRR3(2, 1) + RRR3(3, 1)) / 2
				Y1 = (RRR3(2, 2) + RRR3(3, 2)) / 2
				Z1 = (RRR3(2, 3) + RRR3(3, 3)) / 2
			ElseIf Jxyz = "y" Then 
				X1 = (RRR3(1, 1) + RRR3(3, 1)) / 2
				Y1 = (RRR3(1, 2) + RRR3(3, 2)) / 2
				Z1 = (RRR3(1, 3) + RRR3(3, 3)) / 2
			ElseIf Jxyz = "z" Then 
				X1 = (RRR3(1, 1) + RRR3(2, 1)) / 2
				Y1 = (RRR3(1, 2) + RRR3(2, 2)) / 2
				Z1 = (RRR3(1, 3) + RRR3(2, 3)) / 2
			End If
		ElseIf Kxyz = "d" Then 
			' The exact code "d045" takes the same shift as y and w.
			If Sxyz = "d045" Then
				X1 = (-RRR3(1, 1) + RRR3(2, 1) + RRR3(3, 1)) / 4
				Y1 = (-RRR3(1, 2) + RRR3(2, 2) + RRR3(3, 2)) / 4
				Z1 = (-RRR3(1, 3) + RRR3(2, 3) + RRR3(3, 3)) / 4
			Else
				Jxyz = LCase(Mxyz)
				If Jxyz = "x" Then
					X1 = (RRR3(2, 1) + RRR3(3, 1)) / 4
					Y1 = (RRR3(2, 2) + RRR3(3, 2)) / 4
					Z1 = (RRR3(2, 3) + RRR3(3, 3)) / 4
				ElseIf Jxyz = "y" Then 
					X1 = (RRR3(1, 1) + RRR3(3, 1)) / 4
					Y1 = (RRR3(1, 2) + RRR3(3, 2)) / 4
					Z1 = (RRR3(1, 3) + RRR3(3, 3)) / 4
				ElseIf Jxyz = "z" Then 
					X1 = (RRR3(1, 1) + RRR3(2, 1)) / 4
					Y1 = (RRR3(1, 2) + RRR3(2, 2)) / 4
					Z1 = (RRR3(1, 3) + RRR3(2, 3)) / 4
				Else
					X1 = (RRR3(1, 1) + RRR3(2, 1) + RRR3(3, 1)) / 4
					Y1 = (RRR3(1, 2) + RRR3(2, 2) + RRR3(3, 2)) / 4
					Z1 = (RRR3(1, 3) + RRR3(2, 3) + RRR3(3, 3)) / 4
				End If
			End If
		ElseIf Kxyz = "x" Then 
			X1 = (RRR3(1, 1) - RRR3(2, 1) + RRR3(3, 1)) / 4
			Y1 = (RRR3(1, 2) - RRR3(2, 2) + RRR3(3, 2)) / 4
			Z1 = (RRR3(1, 3) - RRR3(2, 3) + RRR3(3, 3)) / 4
		ElseIf Kxyz = "y" Or Kxyz = "w" Then 
			X1 = (-RRR3(1, 1) + RRR3(2, 1) + RRR3(3, 1)) / 4
			Y1 = (-RRR3(1, 2) + RRR3(2, 2) + RRR3(3, 2)) / 4
			Z1 = (-RRR3(1, 3) + RRR3(2, 3) + RRR3(3, 3)) / 4
		End If
		JXYZN = LCase(Mxyz)
		If JXYZN = "x" Or JXYZN = "y" Or JXYZN = "z" Then
			D3Origin(Cmatrix)
			If LCase(Mxyz) = "x" Then D3RefX()
			If LCase(Mxyz) = "y" Then D3RefY()
			If LCase(Mxyz) = "z" Then D3RefZ()
			D3Translation(X1, Y1, Z1)
			D3ChangeCoordinateAdd(No1, Attri1, xYz1)
			' The upper half of the faces (5 to 8 when No1 is 8) gets colour code +2 unless YN晶體結構
			' is set.
			For No = No1 / 2 + 1 To No1
				If YN晶體結構 = 0 Then
					Attri1(No, 3) = Attri1(No, 3) + 2
				End If
			Next No
		ElseIf JXYZN = "g" Then 
			' The mirror normal lies in the xy plane at the angle in Sxyz's digits minus aTheda.
			' The images go to group 3, are shifted there, then are added to group 1.
			Gxyz = Val(Mid(Sxyz, 2, 3)) - aTheda
			RGx = cosLorderel(Gxyz)
			RGy = sinLorderel(Gxyz)
			RGz = 0
			No3 = 0
			UMirrorGADD1To3()
			D3Origin(Cmatrix)
			D3Translation(X1, Y1, Z1)
			D3ChangeCoordinateStay(No3, Attri3, xYz3)
			Uadd3To1()
		End If
	End Sub
	
	
	''' <summary>
	''' Adds symmetry copies of group 1 to group 2 from a code such as "z4": an axis letter (x, y, z
	''' or g) followed by a fold digit. Folds 3, 4 and 6 copy group 1 into group 3 once per rotation
	''' step.
	''' </summary>
	Sub Uadd1To2RxyzI(ByVal Rxfold)
		Dim F As String
		Dim N, Na, No As Integer
		Dim a As Single
		
		F = LCase(Mid(Rxfold, 1, 1))
		Na = Val(Mid(Rxfold, 2, 1))
		If Na = 1 Then
			Uadd1To2()
			Uadd1To2I()
		ElseIf Na = 2 Then 
			No3 = 0
            Uadd1To3()
			' Fold 2 appends the group-3 image mirrored through the current RG plane.
			UMirrorGADD3To3()
			Uadd3To2()
		Else
			D3Origin(Cmatrix)
			No3 = 0
			If Na = 3 Then a = 120
			If Na = 4 Then a = 90
			If Na = 6 Then a = 120
			' Gives 3 steps for 120 and 4 for 90; fold 6 also uses three steps of 120.
			N = 360 / a
            If F = "x" Then D3RX(a)
            If F = "y" Then D3RY(a)
            If F = "z" Then D3RZ(a)
            If F = "g" Then D3RG(a)
			
			' The first pass copies group 1 unrotated. Each later pass rotates group 1 in place
			' first, so group 1 is left turned by (N−1) times a.
			For No = 1 To N
				If No = 1 Then
					Uadd1To3()
				Else
					D3ChangeCoordinateStay(No1, Attri1, xYz1)
					Uadd1To3()
				End If
			Next No
			If Na = 3 Then
                Uadd3To2()
                Uadd3To2I()
            ElseIf Na = 4 Then
                Uadd3To2單()
                Uadd3To2I雙()
            ElseIf Na = 6 Then   'x3
				' Fold 6 then mirrors the three rotated copies through the plane normal to z.
				RGx = 0
				RGy = 0
				RGz = 1
                UMirrorGADD3To3()
                Uadd3To2()
			Else
				
			End If
		End If
		
	End Sub
	
End Module
