' Draws arrow-based marks on a projected lattice plot: OSSymbol3DArrow reads a fixed-position code
' string and puts rows of short arrows along up to four sides of a cell, and OSSymbol3DMc draws a
' small corner mark made of two lattice-direction lines and, for some letters, an arrow. Both
' methods turn a three-character marker into pen, color and height through HeithColorGetForNotes
' and HeightColorPenSet. They then get the two lattice vectors at that height from
' LatticeCoordinate. All drawing goes through the PlotArrow overloads or PlotLine, and every 3D
' point is projected with the first two columns of the form-level Tmatrix, so Tmatrix must be set
' before any call.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Drawing.Imaging
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Private StoredValue1 As Integer
	Private StoredValue2 As Integer

	''' <summary>
	''' Sindex is read by position: char 1 picks a handler, char 2 the spin mode, char 7 the
	''' arrowhead style, chars 9-11 the marker, chars 14-17 four side flags and char 21 the offset
	''' choice.
	''' </summary>
	Private Sub OSSymbol3DArrow(ByVal Sindex As String)
		Dim Spin1 As String
		Dim U1 As Integer
		Dim U2, U3, U4, JJ4 As String
		Dim Marker1 As String
		Dim SCOLOR1, ColorIndex1, HeightIndex1, PenIndex1 As Integer
		Dim Zphy1 As Single
		Dim INDEX As Integer
		Dim Narrow, arrow1a, arrow1b As Single
		Dim Color1 As String

		Dim Xa1, Ya1, Xb1, Yb1, Xc1, Yc1 As Single
		Dim J1, J2, J3, JJ1, JJ2, JJ3 As Single
		Dim Xg1, Yg1, Zg1, Xl1, Yl1, Zl1 As Single

		' Codes starting with "E" or "C" are handed off whole, so none of the parsing below
		' applies to them.
		If Mid(Sindex, 1, 1) = "E" Then
			OSSymbol3DArrow4E2(Sindex)
			Exit Sub

		ElseIf Mid(Sindex, 1, 1) = "C" Then
			OSSymbol3DArrow4C3(Sindex)
			Exit Sub
		End If

		Spin1 = Mid(Sindex, 2, 1)
		' Val yields 0 for a non-digit, and PlotArrow then draws only one barb; only "2" gives a
		' full head.
		INDEX = Val(Mid(Sindex, 7, 1))
		' Mid returns an empty string past the end of a short Sindex, so a missing flag never
		' equals "1" and that side is skipped.
		Marker1 = Mid(Sindex, 9, 3)
		U2 = Mid(Sindex, 14, 1)
		U3 = Mid(Sindex, 15, 1)
		U4 = Mid(Sindex, 16, 1)
		JJ4 = Mid(Sindex, 17, 1)
		Color1 = Mid(Sindex, 21, 1)
		' Side offsets and shaft length come from form-level settings, so every arrow drawn by one
		' call has the same length.
		arrow1a = Arrowd1
		arrow1b = Arrowd2
		Narrow = Arrowlength

		Call HeithColorGetForNotes(Marker1, SCOLOR1, ColorIndex1, HeightIndex1, PenIndex1, Zphy1)
		Call HeightColorPenSet(SCOLOR1, PenIndex1)

		' Both input points share height Zphy1, so both vectors lie in the plane of the marker's
		' height, and every arrow below keeps that z.
		LatticeCoordinate(1, 0, Zphy1, 0, 1, Zphy1, Xa1, Xb1, Xc1, Ya1, Yb1, Yc1) 'Get A and B lattice vectors

		NORM(Xa1, Xb1, Xc1, J1, J2, J3) 'Get A unit vector
		NORM(Ya1, Yb1, Yc1, JJ1, JJ2, JJ3) 'Get B unit vector
		' Spin mode "3" puts three arrows per side at fractions 0, 0.5 and 1 of the side vector;
		' any other value puts two at 0.25 and 0.75. With a side component of 2 that gives offsets
		' 0, 1, 2 against 0.5, 1.5.
		If Spin1 = "3" Then
			' This side's arrows point in +X; the tail starts arrow1a (Color1 "1") or arrow1b
			' beyond Xa1, and the head sits Narrow further out.
			If U2 = "1" Then
				For U1 = 0 To 2
					If Color1 = "1" Then
						Xg1 = Xa1 + arrow1a
						Yg1 = Xb1 + Yb1 * U1 / 2.0
						Zg1 = Xc1
						Xl1 = Xg1 + Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					Else
						Xg1 = Xa1 + arrow1b
						Yg1 = Xb1 + Yb1 * U1 / 2.0
						Zg1 = Xc1
						Xl1 = Xg1 + Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					End If
					' The head is passed first and the tail second, so the barbs land on the outer
					' end.
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			' This side runs along the first vector and its arrows point in +Y, starting past Yb1.
			If U3 = "1" Then
				For U1 = 0 To 2
					If Color1 = "1" Then
						Xg1 = Ya1 + Xa1 * U1 / 2.0
						Yg1 = Yb1 + arrow1a
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 + Narrow
						Zl1 = Zg1
					Else
						Xg1 = Ya1 + Xa1 * U1 / 2.0
						Yg1 = Yb1 + arrow1b
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 + Narrow
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			' Mirror of the first side: the tail starts at minus the offset and the head extends
			' toward -X.
			If U4 = "1" Then
				For U1 = 0 To 2
					If Color1 = "1" Then
						Xg1 = -arrow1a
						Yg1 = Xb1 + Yb1 * U1 / 2.0
						Zg1 = Xc1
						Xl1 = Xg1 - Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					Else
						Xg1 = -arrow1b
						Yg1 = Xb1 + Yb1 * U1 / 2.0
						Zg1 = Xc1
						Xl1 = Xg1 - Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			' Mirror of the second side, with arrows pointing toward -Y.
			If JJ4 = "1" Then
				For U1 = 0 To 2
					If Color1 = "1" Then
						Xg1 = Ya1 + Xa1 * U1 / 2.0
						Yg1 = -arrow1a
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 - Narrow
						Zl1 = Zg1
					Else
						Xg1 = Ya1 + Xa1 * U1 / 2.0
						Yg1 = -arrow1b
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 - Narrow
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
		Else
			If U2 = "1" Then
				' Two-arrow layout: fractions 0.25 and 0.75 keep the arrows off the corners.
				For U1 = 0 To 1
					If Color1 = "1" Then
						Xg1 = Xa1 + arrow1a
						Yg1 = Xb1 + Yb1 * (U1 / 2.0 + 0.25)
						Zg1 = Xc1
						Xl1 = Xg1 + Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					Else
						Xg1 = Xa1 + arrow1b
						Yg1 = Xb1 + Yb1 * (U1 / 2.0 + 0.25)
						Zg1 = Xc1
						Xl1 = Xg1 + Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			If U3 = "1" Then
				For U1 = 0 To 1
					If Color1 = "1" Then
						Xg1 = Ya1 + Xa1 * (U1 / 2.0 + 0.25)
						Yg1 = Yb1 + arrow1a
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 + Narrow
						Zl1 = Zg1
					Else
						Xg1 = Ya1 + Xa1 * (U1 / 2.0 + 0.25)
						Yg1 = Yb1 + arrow1b
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 + Narrow
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			If U4 = "1" Then
				For U1 = 0 To 1
					If Color1 = "1" Then
						Xg1 = -arrow1a
						Yg1 = Xb1 + Yb1 * (U1 / 2.0 + 0.25)
						Zg1 = Xc1
						Xl1 = Xg1 - Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					Else
						Xg1 = -arrow1b
						Yg1 = Xb1 + Yb1 * (U1 / 2.0 + 0.25)
						Zg1 = Xc1
						Xl1 = Xg1 - Narrow
						Yl1 = Yg1
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
			If JJ4 = "1" Then
				For U1 = 0 To 1
					If Color1 = "1" Then
						Xg1 = Ya1 + Xa1 * (U1 / 2.0 + 0.25)
						Yg1 = -arrow1a
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 - Narrow
						Zl1 = Zg1
					Else
						Xg1 = Ya1 + Xa1 * (U1 / 2.0 + 0.25)
						Yg1 = -arrow1b
						Zg1 = Xc1
						Xl1 = Xg1
						Yl1 = Yg1 - Narrow
						Zl1 = Zg1
					End If
					PlotArrow(INDEX, Xl1, Yl1, Zl1, Xg1, Yg1, Zg1)
				Next
			End If
		End If

	End Sub

	''' <summary>
	''' Char 1 of Sindex, in either case, selects the mark style and chars 2-4 the marker; a letter
	''' outside m, a, b, n, d and e sets the pen but draws nothing.
	''' </summary>
	Private Sub OSSymbol3DMc(ByVal Sindex As String)
		Dim Marker1 As String

		Dim Height1, x, Y As Single
		Dim Color1, SCOLOR1, HeightIndex1, PenIndex1 As Integer
		Dim Xphy1, Yphy1, Zphy1 As Single
		Dim Narrow, Arrowsize As Single

		Dim index As String
		Dim Xa1, Ya1, Xb1, Yb1, Xc1, Yc1 As Single
		Dim Xsum1, Ysum1 As Single

		Dim Xg1, Yg1, Zg1, Xl1, Yl1, Zl1, Xt1, Yt1, Zt1 As Single

		Dim Xg2, Yg2, Zg2, Xl2, Yl2, Zl2, Xt2, Yt2, Zt2 As Single

		Dim X1, Y1, X2, Y2, X3, Y3 As Single

		' Narrow is the length of each corner line as a fraction of its lattice vector.
		Narrow = 0.2
		Arrowsize = 0.4
		index = LCase(Mid(Sindex, 1, 1))
		Marker1 = Mid(Sindex, 2, 3)

		Call HeithColorGetForNotes(Marker1, SCOLOR1, Color1, HeightIndex1, PenIndex1, Height1)
		Call HeightColorPenSet(SCOLOR1, PenIndex1)

		Xphy1 = 1
		Yphy1 = 0
		Zphy1 = Height1
		x = 0 'Spin100
		Y = 1 'Spin010

		Call LatticeCoordinate(Xphy1, Yphy1, Zphy1, x, Y, Zphy1, Xa1, Xb1, Xc1, Ya1, Yb1, Yc1) 'Get A and B lattice vectors

		' The sum of the two vectors is the cell diagonal, used as the direction for placing the
		' corner and the short arrows.
		Xsum1 = Xa1 + Ya1
		Ysum1 = Xb1 + Yb1

		' The corner sits back along the diagonal by a distance that shrinks as height grows: with
		' height 0.3 the factor is 0.4 times 1.0, so Xt1 is -0.4 times Xsum1.
		Xt1 = -Xsum1 * Arrowsize * (1.3 - Zphy1)
		Yt1 = -Ysum1 * Arrowsize * (1.3 - Zphy1)
		Zt1 = Xc1

		' Head points for the "n", "d" and "e" arrows: 0.1 along the diagonal, 0.07 along it, or
		' 0.07 with the y part flipped.
		Xt2 = Xt1 + 0.1 * Xsum1
		Yt2 = Yt1 + 0.1 * Ysum1
		Zt2 = Zphy1

		Xl1 = Xt1 + 0.07 * Xsum1
		Yl1 = Yt1 + 0.07 * Ysum1
		Zl1 = Zphy1

		Xl2 = Xt1 + 0.07 * Xsum1
		Yl2 = Yt1 - 0.07 * Ysum1
		Zl2 = Zphy1

		Xg1 = Xt1 + Xa1 * Narrow
		Yg1 = Yt1 + Xb1 * Narrow
		Zg1 = Yc1

		Xg2 = Xt1 + Ya1 * Narrow
		Yg2 = Yt1 + Yb1 * Narrow
		Zg2 = Yc1

		' A row vector times Tmatrix; only columns 1 and 2 are used, giving the 2D corner and the
		' two line ends.
		X1 = Xt1 * Tmatrix(1, 1) + Yt1 * Tmatrix(2, 1) + Zt1 * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		Y1 = Xt1 * Tmatrix(1, 2) + Yt1 * Tmatrix(2, 2) + Zt1 * Tmatrix(3, 2)
		X2 = Xg1 * Tmatrix(1, 1) + Yg1 * Tmatrix(2, 1) + Zg1 * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		Y2 = Xg1 * Tmatrix(1, 2) + Yg1 * Tmatrix(2, 2) + Zg1 * Tmatrix(3, 2)
		X3 = Xg2 * Tmatrix(1, 1) + Yg2 * Tmatrix(2, 1) + Zg2 * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		Y3 = Xg2 * Tmatrix(1, 2) + Yg2 * Tmatrix(2, 2) + Zg2 * Tmatrix(3, 2)

		Select Case index
			Case "m"
				PlotLine(X1, Y1, X2, Y2)
				PlotLine(X1, Y1, X3, Y3)
			Case "a"
				PlotLine(X1, Y1, X3, Y3)
				' Style "a" draws the B line and makes the A line an arrow instead; "b" does the
				' reverse.
				Call PlotArrow(2, Xg1, Yg1, Zg1, Xt1, Yt1, Zt1)
			Case "b"
				PlotLine(X1, Y1, X2, Y2)
				Call PlotArrow(2, Xg2, Yg2, Zg2, Xt1, Yt1, Zt1)
			Case "n"
				PlotLine(X1, Y1, X2, Y2)
				PlotLine(X1, Y1, X3, Y3)
				Call PlotArrow(2, Xt2, Yt2, Zt2, Xt1, Yt1, Zt1)
			Case "d"
				PlotLine(X1, Y1, X2, Y2)
				PlotLine(X1, Y1, X3, Y3)
				Call PlotArrow(2, Xl1, Yl1, Zl1, Xt1, Yt1, Zt1)
			Case "e"
				PlotLine(X1, Y1, X2, Y2)
				PlotLine(X1, Y1, X3, Y3)
				Call PlotArrow(2, Xl2, Yl2, Zl2, Xt1, Yt1, Zt1)
		End Select
	End Sub
	''' <summary>
	''' The head is at (xH, yH, zH); the shaft runs to the tail and two 0.15-long barbs open 30
	''' degrees each way from the head.
	''' </summary>
	Private Sub PlotArrow(ByVal INDEX As Integer, ByVal xH As Single, ByVal yH As Single, ByVal zH As Single, ByVal xT As Single, ByVal yT As Single, ByVal zT As Single)
		Dim TT0, T1 As Single
		Dim Su(4, 4) As Single
		Dim Arrowd3 As Single
		TT0 = 30 ' Arrow head angle = 30'
		Arrowd3 = 0.15
		Dim X0, Y0, Z0, B1, B2, B3, T2, T3 As Single
		Dim Z1, Z2, TX, TY As Single
		Dim x(2), y(2) As Single
		' The unit vector from head back to tail is scaled to barb length, so barbs always point
		' back along the shaft.
		Call NORM(xT - xH, yT - yH, zT - zH, X0, Y0, Z0)
		X0 = X0 * Arrowd3
		Y0 = Y0 * Arrowd3
		Z0 = Z0 * Arrowd3
		' Rotating that vector with matrices built from axis (0,0,1) and angles +30 and -30 gives
		' the two barb ends, which are then shifted to the head.
		Call make一般轉軸(0, 0, 1, TT0, Su)
		B1 = X0 * Su(1, 1) + Y0 * Su(2, 1) + Z0 * Su(3, 1) + xH
		B2 = X0 * Su(1, 2) + Y0 * Su(2, 2) + Z0 * Su(3, 2) + yH
		B3 = X0 * Su(1, 3) + Y0 * Su(2, 3) + Z0 * Su(3, 3) + zH
		Call make一般轉軸(0, 0, 1, -TT0, Su)
		T1 = X0 * Su(1, 1) + Y0 * Su(2, 1) + Z0 * Su(3, 1) + xH
		T2 = X0 * Su(1, 2) + Y0 * Su(2, 2) + Z0 * Su(3, 2) + yH
		T3 = X0 * Su(1, 3) + Y0 * Su(2, 3) + Z0 * Su(3, 3) + zH

		x(1) = xH * Tmatrix(1, 1) + yH * Tmatrix(2, 1) + zH * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		y(1) = xH * Tmatrix(1, 2) + yH * Tmatrix(2, 2) + zH * Tmatrix(3, 2)
		x(2) = xT * Tmatrix(1, 1) + yT * Tmatrix(2, 1) + zT * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		y(2) = xT * Tmatrix(1, 2) + yT * Tmatrix(2, 2) + zT * Tmatrix(3, 2)

		Z1 = B1 * Tmatrix(1, 1) + B2 * Tmatrix(2, 1) + B3 * Tmatrix(3, 1)
		Z2 = B1 * Tmatrix(1, 2) + B2 * Tmatrix(2, 2) + B3 * Tmatrix(3, 2)
		TX = T1 * Tmatrix(1, 1) + T2 * Tmatrix(2, 1) + T3 * Tmatrix(3, 1)
		TY = T1 * Tmatrix(1, 2) + T2 * Tmatrix(2, 2) + T3 * Tmatrix(3, 2)

		Call PlotLine(x(1), y(1), x(2), y(2))
		Call PlotLine(x(1), y(1), Z1, Z2)
		' Only INDEX 2 draws the second barb; any other value leaves a half head.
		If INDEX = 2 Then
			Call PlotLine(x(1), y(1), TX, TY)
		End If

	End Sub
	''' <summary>
	''' Same drawing as the fixed overload, but the barb angle and barb length come from aTheda and
	''' Hlength.
	''' </summary>
	Private Sub PlotArrow(ByVal INDEX As Integer, ByVal xH As Single, ByVal yH As Single, ByVal zH As Single, ByVal xT As Single, ByVal yT As Single, ByVal zT As Single, ByVal aTheda As Single, ByVal Hlength As Single)
		Dim Su(4, 4) As Single
		Dim X0, Y0, Z0, B1, B2, B3, T0, T1 As Single
		Dim T2 As Single
		Dim BX, BY, TX, TY As Single
		Dim x(2), y(2) As Single
		Call NORM(xT - xH, yT - yH, zT - zH, X0, Y0, Z0)
		X0 = X0 * Hlength
		Y0 = Y0 * Hlength
		Z0 = Z0 * Hlength
		Call make一般轉軸(0, 0, 1, aTheda, Su)
		B1 = X0 * Su(1, 1) + Y0 * Su(2, 1) + Z0 * Su(3, 1) + xH
		B2 = X0 * Su(1, 2) + Y0 * Su(2, 2) + Z0 * Su(3, 2) + yH
		B3 = X0 * Su(1, 3) + Y0 * Su(2, 3) + Z0 * Su(3, 3) + zH
		Call make一般轉軸(0, 0, 1, -aTheda, Su)
		T0 = X0 * Su(1, 1) + Y0 * Su(2, 1) + Z0 * Su(3, 1) + xH
		T1 = X0 * Su(1, 2) + Y0 * Su(2, 2) + Z0 * Su(3, 2) + yH
		T2 = X0 * Su(1, 3) + Y0 * Su(2, 3) + Z0 * Su(3, 3) + zH

		x(1) = xH * Tmatrix(1, 1) + yH * Tmatrix(2, 1) + zH * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		y(1) = xH * Tmatrix(1, 2) + yH * Tmatrix(2, 2) + zH * Tmatrix(3, 2)
		x(2) = xT * Tmatrix(1, 1) + yT * Tmatrix(2, 1) + zT * Tmatrix(3, 1) 'Switch to Phy(hical) Coordinate'
		y(2) = xT * Tmatrix(1, 2) + yT * Tmatrix(2, 2) + zT * Tmatrix(3, 2)

		BX = B1 * Tmatrix(1, 1) + B2 * Tmatrix(2, 1) + B3 * Tmatrix(3, 1)
		BY = B1 * Tmatrix(1, 2) + B2 * Tmatrix(2, 2) + B3 * Tmatrix(3, 2)

		TX = T0 * Tmatrix(1, 1) + T1 * Tmatrix(2, 1) + T2 * Tmatrix(3, 1)
		TY = T0 * Tmatrix(1, 2) + T1 * Tmatrix(2, 2) + T2 * Tmatrix(3, 2)

		Call PlotLine(x(1), y(1), x(2), y(2))
		Call PlotLine(x(1), y(1), BX, BY)
		If INDEX = 2 Then
			Call PlotLine(x(1), y(1), TX, TY)
		End If
	End Sub

End Class
