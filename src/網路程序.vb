' Looks up the local host name and returns the text form of one of that host's addresses.
Imports System.Net.Dns
Imports System.Net
Module 網路程序
    '顯示IP
    Public Function GetIPAddress() As String
        Dim Output As String
        Output = ""
        Dim aIP As IPAddress
        ' Each pass overwrites Output, so the last listed address is returned; an empty list
        ' returns an empty string.
        For Each aIP In System.Net.Dns.GetHostEntry(Net.Dns.GetHostName()).AddressList
            Output = aIP.ToString
        Next
        Return Output
    End Function
End Module
