' Stand-in for the Windows host's WMI (GetObject("winmgmts:...") and the SystemRestore class),
' for builds that are not on Windows. Restore points are kept as files in the folder
' $SRM_STATE/restorepoints, one file a point named by its sequence number, holding its creation
' time, type and description on three lines; stubs/srclient.c removes them from the same folder.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices

Public Module WindowsHost
    ''' <summary>
    ''' Answers "winmgmts:" paths with the SystemRestore stand-in; any other path goes on to
    ''' Microsoft.VisualBasic's GetObject.
    ''' </summary>
    Public Function GetObject(ByVal PathName As String) As Object
        If PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase) Then
            Return New SystemRestore()
        End If
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName)
    End Function
End Module

''' <summary>
''' Stand-in for WMI's root/default namespace and its SystemRestore class.
''' </summary>
Public Class SystemRestore
    ''' <summary>Windows' ERROR_INVALID_DATA, returned for a sequence number with no point.</summary>
    Const ERROR_INVALID_DATA As Integer = 13

    Public SequenceNumber As Integer
    Public CreationTime As String
    Public RestorePointType As Integer
    Public Description As String

    Private Shared ReadOnly Property State() As String
        Get
            Return Environment.GetEnvironmentVariable("SRM_STATE")
        End Get
    End Property

    Private Shared ReadOnly Property Folder() As String
        Get
            Return Path.Combine(State, "restorepoints")
        End Get
    End Property

    Private Shared Function Sequences() As List(Of Integer)
        Dim numbers As New List(Of Integer)
        For Each file As String In Directory.GetFiles(Folder)
            Dim number As Integer
            If Integer.TryParse(Path.GetFileName(file), number) Then numbers.Add(number)
        Next
        numbers.Sort()
        Return numbers
    End Function

    Public Function InstancesOf(ByVal className As String) As List(Of SystemRestore)
        Dim points As New List(Of SystemRestore)
        For Each number As Integer In Sequences()
            Dim lines() As String = File.ReadAllLines(Path.Combine(Folder, number.ToString()))
            points.Add(New SystemRestore With {.SequenceNumber = number, .CreationTime = lines(0),
                .RestorePointType = Integer.Parse(lines(1)), .Description = lines(2)})
        Next
        Return points
    End Function

    ''' <summary>
    ''' Adds a point with the next sequence number and the current time in UTC; 0 on success.
    ''' </summary>
    Public Function CreateRestorePoint(ByVal description As String, ByVal restorePointType As Integer, ByVal eventType As Integer) As Integer
        Try
            Dim numbers As List(Of Integer) = Sequences()
            Dim number As Integer = If(numbers.Count = 0, 1, numbers(numbers.Count - 1) + 1)
            Dim created As String = DateTime.UtcNow.ToString("yyyyMMddHHmmss.ffffff", CultureInfo.InvariantCulture) & "+000"
            File.WriteAllLines(Path.Combine(Folder, number.ToString()), {created, restorePointType.ToString(), description})
            Return 0
        Catch ex As IOException
            Return Marshal.GetHRForException(ex)
        Catch ex As UnauthorizedAccessException
            Return Marshal.GetHRForException(ex)
        End Try
    End Function

    ''' <summary>
    ''' Records the point to restore to in $SRM_STATE/restore; the restart does the rest.
    ''' </summary>
    Public Function Restore(ByVal sequenceNumber As Integer) As Integer
        If Not Sequences().Contains(sequenceNumber) Then Return ERROR_INVALID_DATA
        File.WriteAllText(Path.Combine(State, "restore"), sequenceNumber.ToString())
        Return 0
    End Function
End Class
