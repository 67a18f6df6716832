' Stand-in for Windows Management Instrumentation (WMI), which this machine lacks: only the
' members that frmMain calls. The operating system's serial number is this machine's own
' installation id, read from /etc/machine-id.

Public Class ManagementObjectSearcher
    Implements IDisposable

    Private ReadOnly sQuery As String

    Public Sub New(ByVal queryString As String)
        sQuery = queryString
    End Sub

    ''' <summary>
    ''' Answers "select ... from Class": Win32_OperatingSystem gives one object, any other class none.
    ''' </summary>
    Public Function [Get]() As ManagementObjectCollection
        Dim colItems As New ManagementObjectCollection
        Dim sClass As String = Trim(Mid(sQuery, InStrRev(sQuery, " from ", , CompareMethod.Text) + 6))
        If StrComp(sClass, "Win32_OperatingSystem", CompareMethod.Text) = 0 Then
            Dim objItem As New ManagementObject
            objItem("SerialNumber") = IO.File.ReadAllLines("/etc/machine-id")(0)
            colItems.Add(objItem)
        End If
        Return colItems
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class

Public Class ManagementObjectCollection
    Inherits Collections.ObjectModel.Collection(Of ManagementObject)
End Class

Public Class ManagementObject
    Inherits Dictionary(Of String, Object)
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

End Class
