''' <summary>
''' Drive number n of this machine, as the registration check reads it: the n-th disk, by name,
''' that the kernel lists under /sys/block with a device behind it.
''' </summary>
Public Class DriveInfo
    Private ReadOnly disc As String

    Public Sub New(ByVal n As Integer)
        If IO.Directory.Exists("/sys/block") Then
            Dim discuri As New ArrayList
            Dim d As String
            For Each d In IO.Directory.GetDirectories("/sys/block")
                If IO.Directory.Exists(d & "/device") Then discuri.Add(d)
            Next
            discuri.Sort()
            If n < discuri.Count Then disc = discuri(n)
        End If
    End Sub

    ''' <summary>
    ''' The disk's serial as the kernel gives it; where the disk gives none, this machine's own id
    ''' from /etc/machine-id; Nothing where the machine gives neither.
    ''' </summary>
    Public ReadOnly Property SerialNumber() As String
        Get
            Dim fisiere() As String = {"/etc/machine-id"}
            Dim fisier As String
            Dim serie As String
            If Not disc Is Nothing Then fisiere = New String() {disc & "/serial", disc & "/device/serial", "/etc/machine-id"}
            For Each fisier In fisiere
                If IO.File.Exists(fisier) Then
                    serie = IO.File.ReadAllText(fisier).Trim()
                    If serie <> "" Then Return serie
                End If
            Next
            Return Nothing
        End Get
    End Property
End Class
