' Stand-in for the Windows service manager behind System.ServiceProcess.ServiceController, which
' throws NotImplementedException under Mono. Its services are the lines of services.tsv beside the
' program (service name, a tab, display name); all run until Stop is called in this run.

Public Class ServiceController
    Inherits ComponentModel.Component

    Private Shared ReadOnly Installed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Stopped As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Name As String

    Shared Sub New()
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services.tsv"))
            Dim fields() As String = line.Split(ControlChars.Tab)
            Installed(fields(0)) = fields(1)
        Next
    End Sub

    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub

    Public ReadOnly Property DisplayName As String
        Get
            If Not Installed.ContainsKey(Name) Then
                Throw New InvalidOperationException("Service " & Name & " was not found on computer '.'.")
            End If
            Return Installed(Name)
        End Get
    End Property

    Public Sub [Stop]()
        ' DisplayName throws for a service that is not installed.
        If Not Stopped.Add(DisplayName) Then
            Throw New InvalidOperationException("Cannot stop " & Name & " service on computer '.'.")
        End If
    End Sub
End Class
