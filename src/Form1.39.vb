' Helpers that link a site's coordinates to a row of the operation table SoInf. SOFindSoInf2
' reduces each coordinate expression to a short code, and SOFindW matches that code string and a
' first key against SoInf columns 1 and 2 to get a row number. SOFindwl takes the matrix stored in
' that row, forms identity minus the matrix, and applies it to the site's coordinates.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.math
Imports System

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Private Sub SOFindwl(ByVal wnum As Integer, ByVal xo As String, ByVal yo As String, ByVal zo As String, ByVal xyzI() As String, ByRef wl() As Single)
        '座標に逆行列をかけるとwlとなる
        Dim I, J As Integer
        Dim mat(3, 3) As Single
        Dim zst As String
        Dim ima(3, 3) As Single
        Dim xxx(3) As Object
        '空間群の行列作成
        For I = 1 To 3
            For J = 1 To 3
                zst = Mid(SoInf(wnum, I + 4), J, 1)
                If (zst = "0") Then
                    mat(I, J) = 0
                ElseIf (zst = "1") Then
                    mat(I, J) = 1
                ElseIf (zst = "o") Then
                    mat(I, J) = -1
                End If
            Next J
        Next I

        ' ima is the identity minus mat. For example, a row "o00" gives the ima row (2,0,0), so
        ' wl(1) becomes 2 times the x coordinate.
        For I = 1 To 3
            For J = 1 To 3
                If (I = J) Then
                    ima(I, J) = 1 - mat(I, J)
                Else
                    ima(I, J) = -mat(I, J)
                End If
            Next J
        Next I
        ' A non-empty SO2GT(3) selects the coordinates in xyzI. Otherwise xo, yo and zo are used.
        ' Either set goes through SuVal.
        If (SO2GT(3) <> "") Then
            xxx(1) = SuVal(xyzI(1))
            xxx(2) = SuVal(xyzI(2))
            xxx(3) = SuVal(xyzI(3))
        Else
            xxx(1) = SuVal(xo)
            xxx(2) = SuVal(yo)
            xxx(3) = SuVal(zo)
        End If
        For I = 1 To 3
            ' The caller must size wl to at least index 3; index 0 is not used.
            wl(I) = ima(I, 1) * xxx(1) + ima(I, 2) * xxx(2) + ima(I, 3) * xxx(3)
        Next I
    End Sub

    Private Function SOFindW(ByVal soinf1, ByVal soinf2) As Integer
        Dim i, istart, iend As Integer
        ' With FlagH set to "H", the search covers rows 49 to 72. Otherwise it covers rows 1 to
        ' 48.
        If (FlagH = "H") Then
            istart = 49 : iend = 72
        Else
            istart = 1 : iend = 48
        End If
        ' The first row matching both keys is returned. If no row matches, a message box is shown
        ' and the function returns 0.
        For i = istart To iend
            If (soinf1 = SoInf(i, 1)) And (soinf2 = SoInf(i, 2)) Then
                SOFindW = i
                Exit Function
            End If
        Next i
        MsgBox("SoFindw=?  " & soinf1 & " : " & soinf2)
    End Function
    Private Function SOFindSoInf1(ByVal SoFSo As String) As String
        'データとして使うまでもなく
        SOFindSoInf1 = SoFSo
    End Function
    Private Function SOFindSoInf2(ByVal xyzo() As String) As String
        Dim sxx, sxy, sxz As String
        sxx = SoFindNum(xyzo(1))
        sxy = SoFindNum(xyzo(2))
        sxz = SoFindNum(xyzo(3))
        ' Results look like "x,Y,0", with one code per axis in order.
        SOFindSoInf2 = sxx & "," & sxy & "," & sxz
    End Function
    Private Function SoFindNum(ByVal ss As String) As String
        Dim str1 As String
        str1 = Trim(ss)
        ' A bare letter in either case is kept. A lowercase x or y with a listed translation keeps
        ' its letter. A leading minus maps x to "X" and y to "Y", so "-y+1/4" gives "Y". Any form
        ' not listed, including z with a sign or translation, gives "0".
        If (str1 = "x") Or (str1 = "X") Or (str1 = "y") Or (str1 = "Y") Or (str1 = "z") Or (str1 = "Z") Then
            SoFindNum = str1
        ElseIf (str1 = "-x") Then
            SoFindNum = "X"
        ElseIf (str1 = "-y") Then
            SoFindNum = "Y"
        ElseIf (str1 = "y+1/4") Or (str1 = "y-1/4") Or (str1 = "y+3/4") Or (str1 = "y-3/4") Or (str1 = "y+1/2") Or (str1 = "y-1/2") Then
            SoFindNum = "y"
        ElseIf (str1 = "-y+1/4") Or (str1 = "-y-1/4") Or (str1 = "-y+3/4") Or (str1 = "-y-3/4") Or (str1 = "-y+1/2") Or (str1 = "-y-1/2") Then
            SoFindNum = "Y"
        ElseIf (str1 = "x+1/2") Or (str1 = "x-1/2") Or (str1 = "x+1/3") Or (str1 = "x-1/3") Or (str1 = "x+2/3") Or (str1 = "x-2/3") Or (str1 = "x+1/4") Or (str1 = "x-1/4") _
                Or (str1 = "x+3/4") Or (str1 = "x-3/4") Or (str1 = "x+1/6") Or (str1 = "x-1/6") Then
            SoFindNum = "x"
        ElseIf (str1 = "-x+1/2") Or (str1 = "-x-1/2") Or (str1 = "-x+1/3") Or (str1 = "-x-1/3") Or (str1 = "-x+2/3") Or (str1 = "-x-2/3") Or (str1 = "-x+1/4") Or (str1 = "-x-1/4") _
            Or (str1 = "-x+3/4") Or (str1 = "-x-3/4") Or (str1 = "-x+1/6") Or (str1 = "-x-1/6") Then
            SoFindNum = "X"
        ElseIf (str1 = "x+5/4") Or (str1 = "x-5/4") Or (str1 = "x+3/2") Or (str1 = "x-3/2") Or (str1 = "x+1") Or (str1 = "x-1") Then
            SoFindNum = "x"
        ElseIf (str1 = "-x+5/4") Or (str1 = "-x-5/4") Or (str1 = "-x+3/2") Or (str1 = "-x-3/2") Or (str1 = "-x+1") Or (str1 = "-x-1") Then
            SoFindNum = "X"
        ElseIf (str1 = "2x") Or (str1 = "2x-1/2") Or (str1 = "2x+1/2") Then
            SoFindNum = "2x"
        Else
            SoFindNum = "0"
        End If
    End Function

End Class
