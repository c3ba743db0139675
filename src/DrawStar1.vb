''' <summary>
''' Holds the shared drawing settings and supplies the helpers that draw the ear shapes of a box
''' outline, round numbers, clean up text, detect a second running copy and keep helper programs up
''' to date. Each ear routine works out its corner points from its arguments and the shared sizes
''' SH, SW and SH2. It puts those points into local arrays and passes them by index to LineGO1,
''' LineGO, LeftRadianNew or LeftRadian, which do the drawing. FourSmallEar writes SH2, which
''' RightEar reads afterwards, so the order in which they are called changes the geometry. 檢查外掛檔
''' compares file versions and falls back to 呼叫下載程式 when a helper program is missing or too old.
''' </summary>
Module DrawStar1
    Public EarX1, EarY1, EarX2, EarY2 As Single
    Public AgreeFlag As Boolean
    Public Kline_X(20) As Single
    Public Kline_Y(20) As Single
    Public SoftFunction As Short
    ''' <summary>
    ''' The editions that SoftFunction holds. It stays 0, the trial edition, until something sets it.
    ''' </summary>
    Public Enum SubSoftFunction
        體驗版 = 0
        一般版
        garratra
        標準印刷
        打版師
    End Enum
    Public LanguageID As String
    Public BlanceTime As Integer
    Public Corelvision As String
    Public Corelshell
    ''' <summary>
    ''' SH gives the ear size in UpEar and RightEar, SW the ear length in RightEar and the width cap
    ''' in FourSmallEar. SH2 is the inset that FourSmallEar overwrites from its box height.
    ''' </summary>
    Public SL, SW, SH, SH2, SR As Single
    Public CorelColor As Color
    ''' <summary>
    ''' ProgID string used to name the drawing application; the trailing number picks the
    ''' application version.
    ''' </summary>
    Public CorelVer As String = "CorelDRAW.Application.12"  'Corel的版本
    Public KnifeC, KnifeM, KnifeY, KnifeK As Integer
    Public KnifeWidth As Single
    Public KlineC, KlineM, KlineY, KlineK As Integer
    Public KlineWidth As Single
    Public forCorelVer As Integer   '計算目前所使用的Corel版本
    Public SoftTitle As String
    Public doc1, s1, Pg, Layer, collPages, col As Object
    ''' <summary>
    ''' Some of these values repeat: dsLeftUp has the same value as DsLeft, and dsRightUp the same
    ''' as dsRightDown. A Select Case on RL therefore cannot tell the members of each pair apart.
    ''' </summary>
    Public Const DsLeft As Integer = 0
    Public Const dsRight As Integer = 1
    Public Const dsLeftUp As Integer = 0
    Public Const dsRightUp As Integer = 2
    Public Const dsRightDown As Integer = 2
    Public Const dsLeftDown As Integer = 3

    Public Const dst_LeftUp As Integer = 0    '!/////////////////////////修改時請同時修改更新程式中Creator底下Form1內
    Public Const dst_RightUp As Integer = 1   '!/////////////////////////一定要同步
    Public Const dst_RightDown As Integer = 2
    Public Const dst_LeftDown As Integer = 3
    Public Const DrawStarUp As Integer = 0
    Public Const DrawStarDown As Integer = 1
    Public A_Size, B_Size As Single

    ''' <summary>
    ''' Fits the page to the view before switching to full screen, so the whole page is visible once
    ''' the window fills the screen.
    ''' </summary>
    Public Sub 全螢幕預覽()
        DRAW.ActiveWindow.ActiveView.ToFitPage()
        DRAW.ActiveWindow.FullScreen = True
    End Sub

    ''' <summary>
    ''' Draws one ear on the shared curve crv at (x, y), facing left or right. It adds two curve
    ''' subpaths joined by a straight edge handed to LineGO1.
    ''' </summary>
    Public Function UpEar(ByVal x As Single, ByVal y As Single, ByVal RL As Integer, ByVal Ply As Single, ByVal CornerSize As Single) As Object
        Dim px(30) As Single
        Dim py(30) As Single
        Dim rr(10)
        Dim s2, s3, s4, y2, y3, y4 As Single
        Dim FL, FR, FU As Short
        Dim EarSize As Single

        ' The ear shrinks by three board thicknesses, e.g. SH=30 and Ply=2 give EarSize 24. Ply
        ' above SH/3 makes the size negative and flips the shape.
        EarSize = SH - (Ply * 3)
        px(3) = x
        py(3) = y
        ' Only DsLeft (and dsLeftUp, which has the same value) and dsRight are handled; any other
        ' RL draws nothing.
        Select Case RL
            Case dsLeft
                s2 = px(3)
                y2 = py(3)
                ' Each ear is a curve, a straight edge over points 1..2, and a second curve. With
                ' EarSize=24 and CornerSize=4 on the left, the edge at y+24 runs from x to x-20 and
                ' the curves meet at (x-24, y+20).
                s3 = px(3) - EarSize
                y3 = py(3)
                s4 = px(3) - EarSize
                y4 = py(3) + EarSize - CornerSize
                With crv.CreateSubPath(s2, y2)
                    .AppendCurveSegment2(s4, y4, s3, y3, s4, y4)
                End With
                px(1) = px(3)
                py(1) = py(3) + EarSize
                px(2) = px(3) - (EarSize - CornerSize)
                py(2) = py(3) + EarSize
                FL = 1 : FR = 2 : FU = 0
                Call LineGO1(px, py, FL, FR, FU)
                s2 = px(3) - (EarSize - CornerSize)
                y2 = py(3) + EarSize
                s3 = px(3) - EarSize
                y3 = py(3) + EarSize
                s4 = px(3) - EarSize
                y4 = py(3) + EarSize - CornerSize
                With crv.CreateSubPath(s2, y2)
                    .AppendCurveSegment2(s4, y4, s3, y3, s4, y4)
                End With
                px(4) = px(3)
                py(4) = py(3) + EarSize
            ' Mirror of the left case: every x offset is added instead of subtracted, while the y
            ' offsets stay the same.
            Case dsRight
                s2 = px(3)
                y2 = py(3)
                s3 = px(3) + EarSize
                y3 = py(3)
                s4 = px(3) + EarSize
                y4 = py(3) + EarSize - CornerSize
                With crv.CreateSubPath(s2, y2)
                    .AppendCurveSegment2(s4, y4, s3, y3, s4, y4)
                End With
                px(1) = px(3)
                py(1) = py(3) + EarSize
                px(2) = px(3) + (EarSize - CornerSize)
                py(2) = py(3) + EarSize
                FL = 1 : FR = 2 : FU = 0
                Call LineGO1(px, py, FL, FR, FU)
                s2 = px(3) + (EarSize - CornerSize)
                y2 = py(3) + EarSize
                s3 = px(3) + EarSize
                y3 = py(3) + EarSize
                s4 = px(3) + EarSize
                y4 = py(3) + EarSize - CornerSize
                With crv.CreateSubPath(s2, y2)
                    .AppendCurveSegment2(s4, y4, s3, y3, s4, y4)
                End With
                px(4) = px(3)
                py(4) = py(3) + EarSize
        End Select
        UpEar = rr(5)
    End Function

    ''' <summary>
    ''' Rounds Num to Pos decimals when Pos &gt; 0. When Pos &lt;= 0 it first cuts the fraction to
    ''' Pos1 digits and then rounds to a whole number.
    ''' </summary>
    Public Function RoundA(ByVal Num As Double, ByVal Pos As Integer, Optional ByVal Pos1 As Integer = 0) As Double
        Dim NewNum As String
        Dim X1 As String
        Dim I As Integer
        Dim i2 As Integer
        Dim TestNum As Double
        Dim Commpos As Integer
        Dim Commpos1 As Integer
        Dim NumStr As String
        Dim ErrMsg As String   '!/////////////////////測試
        NewNum = "" : i2 = 0 : Commpos = 0 : Commpos1 = 0 : X1 = "" : ErrMsg = ""  '!///////////////////////測試

        Try
            ErrMsg = "0"
            ' Zero returns at once without any formatting.
            If Num = 0 Then
                RoundA = 0
                Exit Function
            End If


            ' Example with Pos=0, Pos1=1 and Num=12.36: the integer part "12" gives Commpos 2, the
            ' text is cut to "12.3", and the final Format "#" gives 12. Pos1 only truncates before
            ' that last rounding.
            If Pos <= 0 Then
                ErrMsg = "1"
                ' Num is turned into text here, so this step depends on that text containing "."
                ' as the decimal mark; otherwise the truncation is skipped and Num goes straight
                ' to whole-number rounding.
                If InStr(Num, ".") <> 0 Then
                    ErrMsg = "1.1"
                    Commpos = Len(Left(Num, (InStr(Num, ".") - 1)))
                    ErrMsg = "1.2"
                    Num = Val(Format(Num, "########.00"))
                    ErrMsg = "1.3"
                    Commpos1 = Len(Microsoft.VisualBasic.Right(Trim(Num), (Len(Trim(Num)) - InStr(Num, "."))))
                    ErrMsg = "1.4"
                    ' Keeps the integer digits, the point and Pos1 fraction digits; this truncates
                    ' rather than rounds.
                    Num = Val(Left(Num, Commpos + Pos1 + 1))
                    ErrMsg = "2"
                    If Commpos1 > Pos1 Then
                        Commpos1 = Pos1
                    End If
                    ErrMsg = "3"
                    For I = Commpos1 To 1 Step -1
                        NumStr = "#."
                        For i2 = 1 To I
                            NumStr = NumStr & "0"
                        Next
                        Num = Format(Num, NumStr)
                    Next
                    TestNum = Num
                End If
                ErrMsg = "4"
                ' Overwrites the TestNum set inside the branch, so the result for Pos <= 0 is
                ' always Num rounded by Format "#".
                TestNum = Val(Format(Num, "#"))
                ErrMsg = "5"
            Else
                ' Builds the mask "#." followed by Pos zeros, e.g. Pos=2 gives "#.00", so 3.14159
                ' becomes "3.14" and then 3.14.
                X1 = "#."
                ErrMsg = "6"
                For I = 1 To Pos
                    X1 = X1 & "0"
                Next
                ErrMsg = "7"
                TestNum = Val(Format(Num, X1))
                ErrMsg = "8"
            End If
            RoundA = TestNum
        Catch ex As Exception
            MsgBox(ex.Message & " Err:" & ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Turns a database or object value into trimmed text; DBNull, Nothing, or any value that Trim
    ''' cannot convert gives "".
    ''' </summary>
    Public Function NoNull(ByVal CSTRS) As String
        Try
            If IsDBNull(CSTRS) = True Or CSTRS Is Nothing Then
                NoNull = ""
            Else
                NoNull = Trim(CSTRS)
            End If
        Catch ex As Exception
            NoNull = ""
        End Try

    End Function

    ''' <summary>
    ''' Draws a taller ear with rounded corners from (x, y) downward by arcs and lines. CornerRadius
    ''' sets the corner arcs, and UpCover adds to the SW length.
    ''' </summary>
    Public Function RightEar(ByVal x As Single, ByVal y As Single, ByVal RL As Integer, ByVal CornerRadius As Single, ByVal UpCover As Single) As Object

        Dim px(30) As Single
        Dim py(30) As Single
        Dim EarX(50) As Single
        Dim EarY(50) As Single
        Dim rr(10)
        Dim x1, y1 As Single
        Dim w1, w2, w3, w4, w5, w6, w7, w8, w9, w10, w11, w12 As Single
        Dim ff1, ff2, corner, r, rr1 As Single
        Dim RS1, RS2 As Short
        Dim EarSize As Single


        ' The ear depth is SH minus the inset SH2, since every horizontal offset below uses
        ' EarSize - SH2.
        EarSize = SH
        EarX(0) = x     '第2筆線的退刀線的起點
        EarY(0) = y
        x1 = x
        y1 = y
        w1 = x1          '第1筆線的結束點
        w2 = y - SH2     '第1及第2筆線的交接處
        EarX(1) = EarX(0)
        EarY(1) = EarY(0) - SH2

        ' For example, SH=20, CornerRadius=4 and SH2=0 give 16/16 = 1. When EarSize - SH2 equals
        ' CornerRadius the divisor is 0. Single division does not throw, so corner becomes infinity or NaN and is
        ' passed on to the arc calls.
        corner = (CornerRadius * CornerRadius) / (EarSize - SH2 - CornerRadius)
        ' DsLeft and dsLeftUp share this first case, while dsRightUp and dsRightDown share the
        ' third. dsLeftDown matches no case, so nothing is drawn for it.
        Select Case RL
            Case dsLeft
                ' Example with x=0, y=100, SH=20, SH2=5, CornerRadius=3, SW=50 and UpCover=0:
                ' w2=95, the first line runs (0,100)→(0,95)→(12,92), the side at x=15 runs from y
                ' 89 to 61, and the closing line runs (0,55)→(12,58).
                w5 = w1 + (EarSize - SH2) - CornerRadius
                w6 = w2 - CornerRadius
                ff1 = w5
                ff2 = w6
                w7 = w1 + (EarSize - SH2)
                w8 = w2 - CornerRadius - CornerRadius
                w9 = w7
                w10 = w2 - (SW + UpCover - (CornerRadius * 2)) + (SH2 * 2)
                w3 = w1
                w4 = w2 - SW - UpCover + (SH2 * 2)
                w11 = w1 + (EarSize - SH2) - CornerRadius
                w12 = w2 - SW - UpCover + CornerRadius + (SH2 * 2)

                px(1) = x1
                py(1) = y1

                px(2) = w1
                py(2) = w2

                px(3) = w5
                py(3) = w6

                Call LineGO1(px, py, 1, 3, 0)

                r = CornerRadius
                rr1 = corner
                RS1 = 1   '0~3依不同象限來決定
                RS2 = 1

                Call LeftRadianNew(ff1, ff2, r, rr1, RS1, RS2)

                px(4) = w7
                py(4) = w8
                px(5) = w9
                py(5) = w10

                Call LineGO1(px, py, 4, 5, 0)


                ff1 = w9
                ff2 = w10
                r = CornerRadius
                rr1 = corner
                RS1 = 2   '0~3依不同象限來決定
                RS2 = 1

                Call LeftRadianNew(ff1, ff2, r, rr1, RS1, RS2)

                px(6) = w3
                py(6) = w4
                px(7) = w11
                py(7) = w12

                Call LineGO1(px, py, 6, 7, 0)

            ' Same outline mirrored to the left of x. The first edge is drawn from the EarX/EarY
            ' arrays, starting at index 0.
            Case dsRight
                w5 = w1 - (EarSize - SH2 - CornerRadius)
                w6 = w2 - CornerRadius
                EarX(2) = EarX(1) - (EarSize - SH2 - CornerRadius)
                EarY(2) = EarY(1) - CornerRadius
                Call LineGO1(EarX, EarY, 0, 2, 0)


                ff1 = w1 - (EarSize - SH2)
                ff2 = w2 - CornerRadius - CornerRadius
                r = CornerRadius
                rr1 = corner
                RS1 = 0 : RS2 = 1

                Call LeftRadianNew(ff1, ff2, r, rr1, RS1, RS2)

                w3 = w1 - (EarSize - SH2)
                w4 = w2 - CornerRadius - CornerRadius

                w5 = w3
                w6 = w2 - (SW + UpCover - (CornerRadius * 2)) + (SH2 * 2)


                px(1) = w1 - (EarSize - SH2)
                py(1) = w2 - CornerRadius - CornerRadius
                px(2) = w3
                py(2) = w6

                Call LineGO1(px, py, 1, 2, 0)

                ff1 = w5 + CornerRadius
                ff2 = w6 - CornerRadius
                r = CornerRadius
                rr1 = corner
                RS1 = 3   '0~3依不同象限來決定
                RS2 = 1

                Call LeftRadianNew(ff1, ff2, r, rr1, RS1, RS2)

                w3 = w1
                w4 = w2 - SW - UpCover + (SH2 * 2)
                w7 = w1 - (EarSize - SH2 - CornerRadius)
                w8 = w2 - SW - UpCover + CornerRadius + (SH2 * 2)

                px(3) = w3
                py(3) = w4

                px(4) = w7
                py(4) = w8

                Call LineGO1(px, py, 3, 4, 0)

            ' Computes the same points as the dsRight case but draws them through LineGO and
            ' LeftRadian instead of LineGO1 and LeftRadianNew.
            Case dsRightUp
                w5 = w1 - (EarSize - SH2 - CornerRadius)
                w6 = w2 - CornerRadius

                px(1) = EarX(0)
                py(1) = EarY(0)

                px(2) = w1
                py(2) = w2

                px(3) = w5
                py(3) = w6

                Call LineGO(px, py, 1, 3, 0)


                ff1 = w1 - (EarSize - SH2)
                ff2 = w2 - CornerRadius - CornerRadius
                r = CornerRadius
                rr1 = corner
                RS1 = 0 : RS2 = 1

                Call LeftRadian(ff1, ff2, r, rr1, RS1, RS2)

                w3 = w1 - (EarSize - SH2)
                w4 = w2 - CornerRadius - CornerRadius

                w5 = w3
                w6 = w2 - (SW + UpCover - (CornerRadius * 2)) + (SH2 * 2)


                px(4) = w1 - (EarSize - SH2)
                py(4) = w2 - CornerRadius - CornerRadius


                px(5) = w3
                py(5) = w6

                Call LineGO(px, py, 4, 5, 0)

                ff1 = w5 + CornerRadius
                ff2 = w6 - CornerRadius
                r = CornerRadius
                rr1 = corner
                RS1 = 3   '0~3依不同象限來決定
                RS2 = 1

                Call LeftRadian(ff1, ff2, r, rr1, RS1, RS2)

                w3 = w1
                w4 = w2 - SW - UpCover + (SH2 * 2)
                w7 = w1 - (EarSize - SH2 - CornerRadius)
                w8 = w2 - SW - UpCover + CornerRadius + (SH2 * 2)

                px(6) = w3
                py(6) = w4
                px(7) = w7
                py(7) = w8

                Call LineGO(px, py, 6, 7, 0)
        End Select
        RightEar = rr(6)

    End Function

    ''' <summary>
    ''' Draws a small five-point tab: out by He, along by SH2 - yi, a short slanted step of kk by
    ''' yi, then back to the start x.
    ''' </summary>
    Public Sub FourSmallEar(ByVal x As Single, ByVal y As Single, ByVal Bearing As Integer, ByVal ply As Single, ByVal BoxHeight As Single, ByVal Typ As Boolean)

        Dim KX(30) As Single
        Dim KY(30) As Single
        Dim He As Single

        Dim yi As Single
        Dim kk As Integer

        yi = 1
        ' Sets the shared SH2, which later RightEar calls also read.
        SH2 = BoxHeight - (ply * 2)
        He = (SH2 + (SH2 / 2))

        ' Limits the tab to just under half of SW. Example: BoxHeight=10 and ply=1 give SH2=8 and
        ' He=12; with SW=20, He becomes 9.5.
        If SW < He * 2 Then He = (SW / 2) - 0.5

        ' Tabs of He 4 or less get a 1-unit slant step, and wider ones a 2-unit step.
        If He <= 4 Then
            kk = 1
        Else
            kk = 2
        End If

        ' Low boxes shrink the vertical step to a quarter of the height, e.g. 2 gives 0.5.
        If BoxHeight <= 3 Then
            yi = BoxHeight / 4
        End If

        ' Bearing 0 draws to the right and downward (y falling), 1 to the left and downward, 2 to
        ' the right and upward, and any other value to the left and upward.
        Select Case Bearing
            Case 0
                KX(1) = x
                KY(1) = y

                KX(2) = KX(1) + He
                KY(2) = KY(1)


                KX(3) = KX(2)
                KY(3) = KY(2) - (SH2 - yi)

                KX(4) = KX(3) - kk
                KY(4) = KY(3) - yi

                KX(5) = KX(1)
                KY(5) = KY(4)

                Call LineGO1(KX, KY, 1, 5, 0)

            Case 1
                KX(1) = 0 + x
                KY(1) = 0 + y

                KX(2) = KX(1) - He
                KY(2) = KY(1)

                KX(3) = KX(2)
                KY(3) = KY(2) - (SH2 - yi)

                KX(4) = KX(3) + kk
                KY(4) = KY(3) - yi

                KX(5) = KX(1)
                KY(5) = KY(4)

                Call LineGO1(KX, KY, 1, 5, 0)

            Case 2
                KX(1) = 0 + x
                KY(1) = 0 + y

                KX(2) = KX(1) + He
                KY(2) = KY(1)


                KX(3) = KX(2)
                KY(3) = KY(2) + (SH2 - yi)

                KX(4) = KX(3) - kk
                KY(4) = KY(3) + yi

                KX(5) = KX(1)
                KY(5) = KY(4)

                Call LineGO1(KX, KY, 1, 5, 0)

            Case Else
                KX(1) = x
                KY(1) = y

                KX(2) = KX(1) - He
                KY(2) = KY(1)


                KX(3) = KX(2)
                KY(3) = KY(2) + (SH2 - yi)

                KX(4) = KX(3) + kk
                KY(4) = KY(3) + yi

                KX(5) = KX(1)
                KY(5) = KY(4)

                Call LineGO1(KX, KY, 1, 5, 0)

        End Select


    End Sub

    ''' <summary>
    ''' Reports whether another process with the same name as this one is running.
    ''' </summary>
    Public Function PrevInstance() As Boolean
        Dim Copies As Process()
        Copies = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess().ProcessName)
        ' The list includes the current process, so a UBound above 0 means at least two copies.
        If UBound(Copies) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Makes sure the helper file exists in the folder given by 更新程序.CheckPath and meets a minimum
    ''' version. It returns False whenever it had to open the download dialog.
    ''' </summary>
    Public Function 檢查外掛檔(ByVal Filename As String) As Boolean
        Dim Result As Boolean = False
        Dim ServerFilename, Udisksfilename As String
        '檢查外掛檔,如果有缺檔 則copy外掛檔
        ServerFilename = 更新程序.CheckPath(System.Windows.Forms.Application.StartupPath) & Filename
        Udisksfilename = System.Windows.Forms.Application.StartupPath & "\" & Filename
        Dim f1, f2, f3, f4, f5, f6, f7, f8 As Double
        ' Dir returns "" when the file is missing. When the file is missing in both places, the
        ' downloader is started and the function returns before any version check.
        If Dir(ServerFilename, 0) = "" Then '檢查硬碟中是否有此檔案
            If Dir(Udisksfilename, 0) = "" Then
                Call 呼叫下載程式(Filename)
                Return False
            Else
                FileCopy(Udisksfilename, ServerFilename)
                Result = True
            End If
        Else
            If Dir(Udisksfilename, 0) <> "" Then
                更新程序.版本資訊(Udisksfilename, f1, f2, f3, f4)
                更新程序.版本資訊(ServerFilename, f5, f6, f7, f8)
                If Val(f1) > Val(f5) Then
                    FileCopy(Udisksfilename, ServerFilename)
                ElseIf Val(f1) = Val(f5) And Val(f2) > Val(f6) Then
                    FileCopy(Udisksfilename, ServerFilename)
                ElseIf Val(f1) = Val(f5) And Val(f2) = Val(f6) And Val(f3) > Val(f7) Then
                    FileCopy(Udisksfilename, ServerFilename)
                ElseIf Val(f1) = Val(f5) And Val(f2) = Val(f6) And Val(f3) = Val(f7) And Val(f4) > Val(f8) Then
                    FileCopy(Udisksfilename, ServerFilename)
                End If
            End If
            Result = True
        End If
        Select Case Filename
            Case Is = "FileCheck.exe"
                f1 = "1"
                f2 = "1"
                f3 = "0"
                f4 = "0"
            Case Is = "PWSUpSrv.exe"
                f1 = "2"
                f2 = "0"
                f3 = "2"
                f4 = "16"
            Case Else
                f1 = "2"
                f2 = "0"
                f3 = "2"
                f4 = "5"
        End Select
        更新程序.版本資訊(ServerFilename, f5, f6, f7, f8)
        ' The copy may just have been replaced, so its version is read again before this check. If
        ' it is older than the minimum, the downloader runs.
        If Val(f1) > Val(f5) Then
            Call 呼叫下載程式(Filename)
            Result = False
        ElseIf Val(f1) = Val(f5) And Val(f2) > Val(f6) Then
            Call 呼叫下載程式(Filename)
            Result = False
        ElseIf Val(f1) = Val(f5) And Val(f2) = Val(f6) And Val(f3) > Val(f7) Then
            Call 呼叫下載程式(Filename)
            Result = False
        ElseIf Val(f1) = Val(f5) And Val(f2) = Val(f6) And Val(f3) = Val(f7) And Val(f4) > Val(f8) Then
            Call 呼叫下載程式(Filename)
            Result = False
        End If
        Return Result
    End Function
    ''' <summary>
    ''' Reads a saved setting of the program, DefaultValue when there is none.
    ''' </summary>
    Public Function GetSavedSetting(ByVal Key As String, ByVal Section As String, ByVal DefaultValue As Object) As String
        ' The arguments are passed as Section then Key, the reverse of this function's own order.
        ' The value is read from the program-settings area stored under the fixed application
        ' name.
        Return GetSetting("PribeNia", Section, Key, CStr(DefaultValue))
    End Function
    ''' <summary>
    ''' Shows the download form for Filename and waits, so the caller continues only after the form
    ''' closes.
    ''' </summary>
    Public Sub 呼叫下載程式(ByVal Filename As String)
        Dim Form As F135_外掛下載程式
        Form = My.Forms.F135_外掛下載程式
        Form.Visible = False
        Form.Label5.Text = Filename
        ' ShowDialog is modal; the hidden form is shown here with its label naming the file.
        Form.ShowDialog()
        Form = Nothing
    End Sub
End Module
