Partial Public Class Form1

    ''' <summary>
    ''' Turns the face normals NormXYZ(1..NoNorm) of the chosen form into its faces: NoOfFace,
    ''' jpoint(i) = corners + 1 (the first corner repeated) and jface(i, k, 1..3) on the plane
    ''' n̂ᵢ·x = 1, wound anticlockwise about the outward normal, with jface(i, k, 4) = 1.
    ''' </summary>
    Private Sub MakePlaneBoundary()
        Dim i, k As Integer, d As Single
        '  法向量變單位長, 各面為 n̂·x = 1
        For i = 1 To NoNorm
            d = Math.Sqrt(NormXYZ(i, 1) * NormXYZ(i, 1) + NormXYZ(i, 2) * NormXYZ(i, 2) + NormXYZ(i, 3) * NormXYZ(i, 3))
            NormXYZ(i, 1) /= d : NormXYZ(i, 2) /= d : NormXYZ(i, 3) /= d
        Next i
        NoOfFace = 0
        Select Case NoOfForm
            Case 1 To 6, 9 To 20            '開放晶形
                Call FormOpenCase()
            Case 29, 30, 31, 33, 35, 39, 42, 44, 45         '四角面
                Call Face四角面體()
            Case 22 To 26, 34, 36, 37       '雙錐(最近三面未必相鄰)與五角面
                Call Face半空間()
            Case Else                       '三角面
                Call Face三角面體()
        End Select
        Call PlotFacePointAdjust()
        For i = 1 To NoOfFace
            For k = 1 To jpoint(i)
                jface(i, k, 4) = 1
            Next k
        Next i
        If YNPlotFlatFigure = True Then Call FlatGetOriginData()
    End Sub

    ''' <summary>
    ''' Each face is the part of its plane inside every other face's half-space n̂ⱼ·x ≤ 1: its
    ''' corners are the points where it meets two other planes and that no other plane cuts off,
    ''' sorted by their angle about the face normal.
    ''' </summary>
    Private Sub Face半空間()
        Dim i, j, k, m, n As Integer
        Dim cx, cy, cz, det, px, py, pz, ux, uy, uz, vx, vy, vz As Single
        Dim P(48, 3), Ang(48) As Single, Idx(48) As Integer
        For i = 1 To NoNorm
            n = 0
            For j = 1 To NoNorm - 1
                For k = j + 1 To NoNorm
                    If j = i Or k = i Then Continue For
                    '  三平面交點 x = (nj×nk + nk×ni + ni×nj) / ni·(nj×nk)
                    cx = NormXYZ(j, 2) * NormXYZ(k, 3) - NormXYZ(j, 3) * NormXYZ(k, 2)
                    cy = NormXYZ(j, 3) * NormXYZ(k, 1) - NormXYZ(j, 1) * NormXYZ(k, 3)
                    cz = NormXYZ(j, 1) * NormXYZ(k, 2) - NormXYZ(j, 2) * NormXYZ(k, 1)
                    det = NormXYZ(i, 1) * cx + NormXYZ(i, 2) * cy + NormXYZ(i, 3) * cz
                    If Math.Abs(det) < 0.0001 Then Continue For
                    px = (cx + NormXYZ(k, 2) * NormXYZ(i, 3) - NormXYZ(k, 3) * NormXYZ(i, 2) + NormXYZ(i, 2) * NormXYZ(j, 3) - NormXYZ(i, 3) * NormXYZ(j, 2)) / det
                    py = (cy + NormXYZ(k, 3) * NormXYZ(i, 1) - NormXYZ(k, 1) * NormXYZ(i, 3) + NormXYZ(i, 3) * NormXYZ(j, 1) - NormXYZ(i, 1) * NormXYZ(j, 3)) / det
                    pz = (cz + NormXYZ(k, 1) * NormXYZ(i, 2) - NormXYZ(k, 2) * NormXYZ(i, 1) + NormXYZ(i, 1) * NormXYZ(j, 2) - NormXYZ(i, 2) * NormXYZ(j, 1)) / det
                    For m = 1 To NoNorm
                        If NormXYZ(m, 1) * px + NormXYZ(m, 2) * py + NormXYZ(m, 3) * pz > 1.0001 Then Exit For
                    Next m
                    If m <= NoNorm Then Continue For
                    For m = 1 To n
                        If Math.Abs(P(m, 1) - px) + Math.Abs(P(m, 2) - py) + Math.Abs(P(m, 3) - pz) < 0.001 Then Exit For
                    Next m
                    If m > n Then
                        n += 1
                        P(n, 1) = px : P(n, 2) = py : P(n, 3) = pz
                    End If
                Next k
            Next j
            '  以面中心及第一角為基準, 依法向量逆時針排序
            px = 0 : py = 0 : pz = 0
            For m = 1 To n
                px += P(m, 1) / n : py += P(m, 2) / n : pz += P(m, 3) / n
            Next m
            ux = P(1, 1) - px : uy = P(1, 2) - py : uz = P(1, 3) - pz
            vx = NormXYZ(i, 2) * uz - NormXYZ(i, 3) * uy
            vy = NormXYZ(i, 3) * ux - NormXYZ(i, 1) * uz
            vz = NormXYZ(i, 1) * uy - NormXYZ(i, 2) * ux
            For m = 1 To n
                Idx(m - 1) = m
                Ang(m - 1) = Math.Atan2((P(m, 1) - px) * vx + (P(m, 2) - py) * vy + (P(m, 3) - pz) * vz, (P(m, 1) - px) * ux + (P(m, 2) - py) * uy + (P(m, 3) - pz) * uz)
            Next m
            Array.Sort(Ang, Idx, 0, n)
            For m = 1 To n
                jface(i, m, 1) = P(Idx(m - 1), 1) : jface(i, m, 2) = P(Idx(m - 1), 2) : jface(i, m, 3) = P(Idx(m - 1), 3)
            Next m
            jface(i, n + 1, 1) = jface(i, 1, 1) : jface(i, n + 1, 2) = jface(i, 1, 2) : jface(i, n + 1, 3) = jface(i, 1, 3)
            jpoint(i) = n + 1
            NoOfFace = i
        Next i
    End Sub
End Class
