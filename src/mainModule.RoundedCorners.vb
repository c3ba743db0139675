' Computes outline points for two shapes and passes them to shared drawing helpers: a block with
' two rounded corners that opens left or right, and an ear with slanted sides, small rounded joins
' and a flat far edge. Each routine fills local PX/PY arrays and hands index ranges of them to
' LineGO1 for straight runs. For each curved corner it opens a subpath on the shared crv object.
' The order of the calls follows the outline from start to end.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Text.PrivateFontCollection
Imports System.Drawing.Text.FontCollection
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Partial Module mainModule

    '圓角半方形計算
    Public Sub 圓角半方塊(ByVal X As Single, ByVal Y As Single, ByVal W As Single, ByVal H As Single, ByVal R As Single, ByVal RL As Integer)
        Dim WX As Single, HY As Single
        Dim PX(10) As Single, PY(10) As Single
        ' A zero radius defaults to a quarter of H.
        If R = 0 Then R = H / 4
        ' WX is the straight part of the W-long side once both corners are removed, and HY is the
        ' straight part of each H-long arm once one corner is removed. Example: W=20, H=8, R=0
        ' gives R=2, WX=16 and HY=6, so the left case visits (X,Y), (X-6,Y), (X-8,Y-2),
        ' (X-8,Y-18), (X-6,Y-20) and (X,Y-20).
        WX = W - (R * 2) : HY = H - R

        PX(0) = X : PY(0) = Y
        ' Only DsLeft and dsRight produce output; any other RL value computes nothing.
        Select Case RL
            Case DsLeft
                PX(1) = PX(0) - HY
                PY(1) = PY(0)
                LineGO1(PX, PY, 0, 1, 0)

                PX(2) = PX(1) - R
                PY(2) = PY(1) - R
                ' The curve gets the square corner (PX(1)-R, PY(1)) as its middle point, so it
                ' bends toward that corner between the end of the arm and the start of the side.
                With crv.CreateSubPath(PX(1), PY(1))
                    .AppendCurveSegment2(PX(2), PY(2), _
                        PX(1) - R, PY(1), _
                        PX(2), PY(2))
                End With

                PX(3) = PX(2)
                PY(3) = PY(2) - WX
                LineGO1(PX, PY, 2, 3, 0)

                PX(4) = PX(3) + R
                PY(4) = PY(3) - R
                With crv.CreateSubPath(PX(3), PY(3))
                    .AppendCurveSegment2(PX(4), PY(4), _
                        PX(3), PY(3) - R, _
                        PX(4), PY(4))
                End With
                PX(5) = PX(4) + HY
                PY(5) = PY(4)
                LineGO1(PX, PY, 4, 5, 0)
            ' Mirrors the left case: every X offset changes sign, while Y still decreases from the
            ' start point.
            Case dsRight
                PX(1) = PX(0) + HY
                PY(1) = PY(0)
                LineGO1(PX, PY, 0, 1, 0)

                PX(2) = PX(1) + R
                PY(2) = PY(1) - R
                With crv.CreateSubPath(PX(1), PY(1))
                    .AppendCurveSegment2(PX(2), PY(2), _
                        PX(1) + R, PY(1), _
                        PX(2), PY(2))
                End With
                PX(3) = PX(2)
                PY(3) = PY(2) - WX
                LineGO1(PX, PY, 2, 3, 0)

                PX(4) = PX(3) - R
                PY(4) = PY(3) - R
                With crv.CreateSubPath(PX(3), PY(3))
                    .AppendCurveSegment2(PX(4), PY(4), _
                        PX(3), PY(3) - R, _
                        PX(4), PY(4))
                End With
                PX(5) = PX(4) - HY
                PY(5) = PY(4)
                LineGO1(PX, PY, 4, 5, 0)
        End Select

    End Sub

    '耳朵計算
    Public Sub 耳朵R角斜邊(ByVal X As Single, ByVal Y As Single, ByVal W As Single, _
    ByVal H As Single, ByVal PaperDep As Single, _
    ByVal UpDn As Integer, ByVal DownL As Boolean, ByVal DownR As Boolean)

        Dim PX(10) As Single, PY(10) As Single
        Dim RL, RR As Single
        Dim XG As Single
        Dim TopDifference, HY, Bot, TR, BR As Single

        ' XG is the width left between the two PaperDep margins.
        XG = W - (PaperDep * 2)
        ' Math.Cos takes radians, so Cos(30) is about 0.154. For H=10 this gives Bot≈1.54, TR=0.8,
        ' BR≈0.12 and TopDifference≈1.42. With W=30 and PaperDep=2, the flat edge is
        ' HY≈26-4.44=21.56.
        Bot = Cos(30) * H
        TR = H * 0.08
        BR = Cos(30) * TR

        TopDifference = Bot - BR
        HY = XG - ((Bot + TR - BR) * 2)

        ' When DownL or DownR is true, that end leg shifts PaperDep in Y, away from the ear, which
        ' gives a slanted foot; when false, the leg stays on line Y.
        If DownL Then RL = PaperDep Else RL = 0
        If DownR Then RR = PaperDep Else RR = 0

        ' UpDn 0 builds the ear toward larger Y; any other value mirrors every Y offset.
        Select Case UpDn
            Case 0
                PX(0) = X : PY(0) = Y - RL
                PX(1) = X + PaperDep : PY(1) = Y
                PX(2) = PX(1) + TopDifference : PY(2) = PY(1) + (H - TR)
                PX(3) = PX(2) + TR + BR : PY(3) = Y + H
                ' P4 and P5 repeat P3, so the 3 to 4 call spans no length and the flat edge runs
                ' from index 5 to 6 at Y+H.
                PX(4) = PX(3) : PY(4) = Y + H
                PX(5) = PX(3) : PY(5) = Y + H
                PX(6) = PX(3) + HY : PY(6) = PY(5)
                PX(7) = PX(6) + TR + BR : PY(7) = PY(6) - TR
                PX(8) = X + W - PaperDep : PY(8) = Y
                PX(9) = X + W : PY(9) = Y - (RR)
                LineGO1(PX, PY, 0, 2, 0)
                ' This curve ends at P3, which lies TR+BR along X and TR along Y from P2, and it
                ' rounds the turn from the slant onto the flat edge.
                With crv.CreateSubPath(PX(2), PY(2))
                    .AppendCurveSegment2(PX(2) + TR + BR, PY(2) + TR, PX(2), PY(2), PX(2) + BR, PY(2) + TR)
                End With
                LineGO1(PX, PY, 3, 4, 0)
                LineGO1(PX, PY, 5, 6, 0)
                ' The closing curve ends exactly at P7, and indices 7 to 9 then run up the far
                ' slant to the right margin and its foot.
                With crv.CreateSubPath(PX(6), PY(6))
                    .AppendCurveSegment2(PX(6) + TR + BR, PY(6) - TR, PX(6), PY(6), PX(6) + TR, PY(6))
                End With
                LineGO1(PX, PY, 7, 9, 0)
            Case Else
                PX(0) = X : PY(0) = Y + RL
                PX(1) = X + PaperDep : PY(1) = Y
                PX(2) = PX(1) + TopDifference : PY(2) = PY(1) - (H - TR)
                PX(3) = PX(2) + TR + BR : PY(3) = Y - H
                PX(4) = PX(2) + TR + BR : PY(4) = Y - H
                PX(5) = PX(2) + TR + BR : PY(5) = Y - H
                PX(6) = PX(3) + HY : PY(6) = PY(3)
                PX(7) = PX(6) + TR + BR : PY(7) = PY(6) + TR
                PX(8) = X + W - PaperDep : PY(8) = Y
                PX(9) = X + W : PY(9) = Y + (RR)
                LineGO1(PX, PY, 0, 2, 0)
                With crv.CreateSubPath(PX(2), PY(2))
                    .AppendCurveSegment2(PX(2) + TR + BR, PY(2) - TR, PX(2), PY(2), PX(2) + BR, PY(2) - TR)
                End With
                LineGO1(PX, PY, 3, 4, 0) : LineGO1(PX, PY, 5, 6, 0)
                With crv.CreateSubPath(PX(6), PY(6))
                    .AppendCurveSegment2(PX(6) + TR + BR, PY(6) + TR, PX(6), PY(6), PX(6) + TR, PY(6))
                End With
                LineGO1(PX, PY, 7, 9, 0)
        End Select
    End Sub

End Module
