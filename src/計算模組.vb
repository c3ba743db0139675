''' <summary>
''' Multiplies SH by a factor that depends on its range (0.35 from 10 up, 0.55 from 7, 0.7 above 2,
''' 0.8 at 2 or less), then keeps the result below half of SW.
''' </summary>
Module 計算模組

    Public Function 計算耳朵高度(ByVal SH As Single, ByVal SW As Single) As Single
        If SH >= 10 Then
            計算耳朵高度 = SH * 0.35
        ElseIf SH >= 7 And SH < 10 Then
            計算耳朵高度 = SH * 0.55
        ElseIf SH > 5 And SH < 7 Then
            計算耳朵高度 = SH * 0.7
        ElseIf SH <= 5 And SH > 2 Then
            計算耳朵高度 = SH * 0.7
        ElseIf SH <= 2 Then
            計算耳朵高度 = SH * 0.8
        End If

        ' Example: SH=8 and SW=8 give 4.4, which reaches 4, so the result becomes 3.8.
        If 計算耳朵高度 >= SW / 2 Then 計算耳朵高度 = SW / 2 - 0.2


    End Function

End Module
