' Reads module-level lookup tables that are filled elsewhere. CheckAtom matches an element symbol
' case-insensitively against rows 1 to 116 of AtomS and returns that row's radius, colour code and
' row index through its ByRef parameters. SGselect2SgNO sets SgNo to the position of SGselect in
' N230.
Option Strict Off
Option Explicit On
Partial Module SuMakeStep
    Public Sub CheckAtom(ByVal AtomN As String, ByRef Aradius As Single, ByRef Acolor As Integer, ByRef Atomtype As Integer)
        Dim str記号(1) As String
        Dim i As Integer, ColStr As String

        str記号(1) = LCase(AtomN)

        ' The loop has no Exit For, so the last matching row wins. If no row matches, the ByRef
        ' outputs keep the values the caller passed in.
        For i = 1 To 116
            '   A原子半径（既存）の値があれば、それを採用する
            If LCase(AtomS(i, 1)) = str記号(1) Or LCase(AtomS(i, 1)) = str記号(1) Then
                ' Column 3 gives the radius when it is nonzero; otherwise column 4 is used.
                If Val(AtomS(i, 3)) <> 0 Then
                    Aradius = Val(AtomS(i, 3))
                Else
                    Aradius = Val(AtomS(i, 4))
                End If

                Atomtype = i
                ColStr = LCase(AtomS(i, 7))
                ' A colour letter outside these eight leaves Acolor unchanged.
                If ColStr = "r" Then Acolor = 12 'vbRed
                If ColStr = "w" Then Acolor = 10  'vbWhite
                If ColStr = "g" Then Acolor = 2 'vbGreen
                If ColStr = "b" Then Acolor = 9  'vbBlue
                If ColStr = "o" Then Acolor = 13  'vbOrange
                If ColStr = "y" Then Acolor = 14 ' vbYellow
                If ColStr = "p" Then Acolor = 5 'vbPurple 
                If ColStr = "n" Then Acolor = 4 '  vbNavy
            End If
        Next i
    End Sub

    Sub SGselect2SgNO()
        'HMS記号＞国際結晶表№への変換
        '　国際結晶表の空間群№（比較のため）を算出
        Dim i As Integer
        ' SgNo stays 0 when SGselect matches no entry in N230. Otherwise the first matching index
        ' from 1 to 230 is kept.
        SgNo = 0
        For i = 1 To 230
            If N230(i) = SGselect Then SgNo = i : Exit For
        Next
    End Sub
End Module
