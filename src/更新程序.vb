''' <summary>
''' Helpers that normalize directory paths and read four-part file version numbers, used to decide
''' whether a file under the application's startup folder is newer. 檢查更新檔 builds the file path with
''' Check_UNCPath, reads both versions through 版本資訊 (FileVersionInfo), and compares them part by
''' part. 取得檔案版本 takes another route through the version.dll declarations and the LOWORD/HIWORD
''' splitters. Problems are shown with MsgBox rather than thrown to the caller.
''' </summary>
Module 更新程序


    '檔案更新檢查
    '版本資訊
    Public Function CheckPath(ByRef FT As String) As String
        ' FT is ByRef, so the caller's variable receives the normalized path; blank or
        ' whitespace-only input returns "" and leaves FT unchanged.
        If Trim(FT) = "" Then
            Return ""
        End If
        ' A single leading backslash gets a second one, making the path UNC-style; an existing \\
        ' prefix is kept as is.
        If Left(FT, 1) = "\" Then
            If Not Left(FT, 2) = "\\" Then
                FT = "\" + FT
            End If
        Else
            ' Other paths must start with a drive letter C to Z; otherwise a message is shown, but
            ' the path still gets its trailing backslash and is returned. Doubled backslashes are
            ' collapsed only for drive paths.
            If UCase(Left(FT, 1)) < "C" Or UCase(Left(FT, 1)) > "Z" Then
                MsgBox("路徑錯誤: " & vbCrLf & FT)
            Else
                FT = Replace(FT, "\\", "\")
            End If
        End If
        ' The trailing backslash lets callers append a file name directly, e.g. "D:\App" becomes
        ' "D:\App\".
        If Right(FT, 1) <> "\" Then
            FT = FT + "\"
        End If
        Return FT
    End Function
    Public Function LOWORD(ByVal x As Long) As Integer
        ' Keeps the low 16 bits, e.g. &H00020003 gives 3.
        Return (x And 65535)
    End Function
    Public Function HIWORD(ByVal x As Long) As Integer
        ' Integer division drops the low 16 bits, e.g. &H00020003 gives 2.
        Return (x \ 65536)
    End Function
#Region " Microsoft API "

    Public Declare Function apiGetFileVersionInfo Lib "version.dll" Alias "GetFileVersionInfoA" (ByVal lptstrFilename As String, ByVal dwHandle As Integer, ByVal dwLen As Integer, ByVal lpData() As Byte) As Integer
    Public Declare Function apiGetFileVersionInfoSize Lib "version.dll" Alias "GetFileVersionInfoSizeA" (ByVal lptstrFilename As String, ByVal lpdwHandle As Integer) As Integer
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal hpvDest As FileInfo, ByVal hpvSource As String, ByVal cbCopy As Long)

    Public Const GMEM_MOVEABLE As Long = &H2
    Public Const GMEM_ZEROINIT As Long = &H40
    ''' <summary>
    ''' Combines both flags into &amp;H42.
    ''' </summary>
    Public Const GHND As Long = (GMEM_MOVEABLE Or GMEM_ZEROINIT)

    Structure VS_FIXEDFILEINFO
        Dim dwSignature As Long
        Dim dwStrucVersion As Long
        Dim dwFileVersionMS As Long
        Dim dwFileVersionLS As Long
        Dim dwProductVersionMS As Long
        Dim dwProductVersionLS As Long
        Dim dwFileFlagsMask As Long
        Dim dwFileFlags As Long
        Dim dwFileOS As Long
        Dim dwFileType As Long
        Dim dwFileSubtype As Long
        Dim dwFileDateMS As Long
        Dim dwFileDateLS As Long
    End Structure

    Structure FileInfo
        Dim wLength As Integer
        Dim wValueLength As Integer
        Dim szKey As String
        Dim dwSignature As Long
        Dim dwStrucVersion As Long
        Dim dwFileVersionMS As Long
        Dim dwFileVersionLS As Long
    End Structure

#End Region

#Region " 檢查更新檔 "

    ''' <summary>
    ''' Applies the same rules as CheckPath but works on a copy, and returns blank input unchanged
    ''' instead of "".
    ''' </summary>
    Public Function Check_UNCPath(ByVal Ft As String) As String
        If Trim(Ft) <> "" Then
            If Left(Ft, 1) = "\" Then
                If Not Left(Ft, 2) = "\\" Then
                    Ft = "\" & Ft
                End If
            Else
                If UCase(Left(Ft, 1)) < "C" Or UCase(Left(Ft, 1)) > "Z" Then
                    MsgBox("路徑錯誤: " & Ft)
                Else
                    Ft = Replace(Ft, "\\", "\")
                End If
            End If
            If Right(Ft, 1) <> "\" Then Ft = Ft & "\"
        End If
        Return Ft
    End Function


    Public Function 檢查更新檔(ByVal FileName As String) As Boolean
        Dim MyCurrentFileName, MyNewFileName As String
        Dim VerA, VerB, VerC, VerD As Double
        Dim nVerA, nVerB, nVerC, nVerD As Double
        Dim nChk As Boolean = False
        Try
            MyCurrentFileName = Check_UNCPath(Application.StartupPath()) & FileName
            MyNewFileName = Check_UNCPath(Application.StartupPath()) & FileName
            ' Dir$ returns "" for a missing file, and then the result stays False.
            If Dir$(MyNewFileName) <> "" Then
                Call 版本資訊(MyNewFileName, VerA, VerB, VerC, VerD)
                Call 版本資訊(MyCurrentFileName, nVerA, nVerB, nVerC, nVerD)
                ' Each part is checked only when the parts before it are equal, so the first part
                ' that differs decides.
                If VerA > nVerA Then
                    nChk = True
                ElseIf VerA = nVerA Then
                    If VerB > nVerB Then
                        nChk = True
                    ElseIf VerB = nVerB Then
                        If VerC > nVerC Then
                            nChk = True
                        ElseIf VerC = nVerC Then
                            If VerD > nVerD Then nChk = True
                        End If
                    End If
                End If
            End If
            Return nChk
        Catch ex As Exception
            ' After the message the function returns its default, False.
            MsgBox(ex.Message & vbCrLf & "模組: 檢查更新檔")
        End Try
    End Function

    Public Function 取得檔案版本(ByVal FileName As String, ByRef A As Double, ByRef B As Double, ByRef c As Double, ByRef D As Double) As Boolean
        Dim Buff() As Byte
        Dim dwLen As Long
        Dim VSInfo As VS_FIXEDFILEINFO


        ' A blank name leaves the function with its default result, False.
        If Trim(FileName) = "" Then Exit Function
        ReDim Buff(1024)
        dwLen = apiGetFileVersionInfoSize(FileName, &H0)

        ' A size of zero means GetFileVersionInfoSize found no version resource.
        If dwLen = &H0 Then
            MsgBox("Not a 32-bit executable!")
            Exit Function
        End If

        apiGetFileVersionInfo(FileName, &H0, 1024, Buff)

        ' Each 32-bit half holds two version parts, e.g. dwFileVersionMS &H00010002 gives A = 1
        ' and B = 2.
        A = Val(Str(HIWORD(VSInfo.dwFileVersionMS)))
        B = Val(Str(LOWORD(VSInfo.dwFileVersionMS)))
        c = Val(Str(HIWORD(VSInfo.dwFileVersionLS)))
        D = Val(Str(LOWORD(VSInfo.dwFileVersionLS)))

    End Function
    Public Function HiWordA(ByVal dwValue As Long) As Long
        ' The value is padded to 8 hex digits and the first 4 are kept, e.g. &H00010002 yields
        ' "&H0001", which converts to 1. LoWordA keeps the last 4 and yields 2.
        HiWordA = "&H" + Left(Right("00000000" & Hex(dwValue), 8), 4)
    End Function

    Public Function LoWordA(ByVal dwValue As Long) As Long
        LoWordA = "&H" + Right(Right("00000000" & Hex(dwValue), 8), 4)
    End Function

    Public Sub 版本資訊(ByVal FileName As String, ByRef A As Integer, ByRef B As Integer, ByRef C As Integer, ByRef D As Integer)
        Dim myFileVersion As System.Diagnostics.FileVersionInfo


        ' A missing file leaves A to D holding whatever the caller passed in.
        If Not IO.File.Exists(FileName) Then Exit Sub

        myFileVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo(FileName)
        Dim myVersion(5) As String
        If myFileVersion.FileVersion Is Nothing Then
            A = 0
            B = 0
            C = 0
            D = 0
        Else
            ' Commas are treated as dots, so "2, 1, 0" splits into "2", " 1", " 0", and Val skips
            ' the leading spaces.
            myVersion = Split(Replace(myFileVersion.FileVersion, ",", "."), ".", -1, CompareMethod.Text)
            ' Resizing to four elements drops any parts beyond the fourth and pads short versions,
            ' so "2.1.0" gives D = 0.
            ReDim Preserve myVersion(3)
            A = Val(myVersion(0))
            B = Val(myVersion(1))
            C = Val(myVersion(2))
            D = Val(myVersion(3))
        End If



    End Sub

#End Region


End Module
