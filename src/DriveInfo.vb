''' <summary>
''' Drive number n of this machine, as the registration check reads it: the n-th disk, by name,
''' that the kernel lists under /sys/block with a device behind it.
''' </summary>
Public Class DriveInfo
    Private ReadOnly disc As String

    Public Sub New(ByVal n As Integer)
        If IO.Directory.Exists("/sys/block") Then
            Dim discuri = Array.FindAll(IO.Directory.GetDirectories("/sys/block"), Function(d) IO.Directory.Exists(d & "/device"))
            Array.Sort(discuri)
            If n < discuri.Length Then disc = discuri(n)
        End If
    End Sub

    ''' <summary>
    ''' The disk's serial as the kernel gives it, or Nothing where the machine gives none.
    ''' </summary>
    Public ReadOnly Property SerialNumber() As String
        Get
            For Each fisier In New String() {"/serial", "/device/serial"}
                If disc IsNot Nothing AndAlso IO.File.Exists(disc & fisier) Then
                    Dim serie = IO.File.ReadAllText(disc & fisier).Trim()
                    If serie <> "" Then Return serie
                End If
            Next
            Return Nothing
        End Get
    End Property
End Class
