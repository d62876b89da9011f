' Shows diagram and legend pages saved as JPEG images in the temp folder under the application's
' startup path, and lets the user page through, print or copy them. Callers set NrPaginiDiagrama
' and NrPaginiLegenda before the form loads; Load turns them into an ordered list of relative
' paths, with the diagram pages first and then the legend pages. The toolbar moves a 1-based index
' over that list. Printing is driven by PrintDocument events that count the public page fields
' down, which is why Print restores them afterwards.
Imports System.Drawing.Printing


Public Class frmPreview

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private WithEvents PD As PrintDocument

    Private imagini() As String
    Private index As Integer

    Public FormatPagina As Byte
    Public OrientarePagina As Byte
    Public NrPaginiDiagrama As Integer
    Public NrPaginiLegenda As Byte

    Private Sub frmPreview_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load
        pcbPreview.Image = Image.FromFile(Application.StartupPath & "/temp/p1.jpg")
        ' index is 1-based, so the image shown is always imagini(index - 1).
        index = 1
        pcbPreview.Refresh()

        Dim i As Integer
        ' The array holds one slot per page. For 2 diagram and 3 legend pages it has 5 slots: p1
        ' and p2 in slots 0 and 1, then l1 to l3 in slots 2 to 4. With no legend pages, the second
        ' loop does not run.
        ReDim imagini(NrPaginiDiagrama + NrPaginiLegenda - 1)
        For i = 1 To NrPaginiDiagrama
            imagini(i - 1) = "/temp/p" & i & ".jpg"
        Next i
        For i = NrPaginiDiagrama To NrPaginiDiagrama + NrPaginiLegenda - 1
            imagini(i) = "/temp/l" & i - NrPaginiDiagrama + 1 & ".jpg"
        Next i
    End Sub

    Private Sub tblPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tblPreview.ButtonClick
        Select Case tblPreview.Buttons.IndexOf(e.Button)
            Case 0    'inapoi
                If index > 1 Then
                    index -= 1
                    ' Image.FromFile keeps the file locked until the image is disposed, so the old
                    ' image is released before the next one is loaded.
                    pcbPreview.Image.Dispose()
                    pcbPreview.Image = Image.FromFile(Application.StartupPath & imagini(index - 1))
                End If
            Case 1    'inainte
                ' The upper bound is the total page count, so the last legend page is the final
                ' stop.
                If index < imagini.Length Then
                    index += 1
                    pcbPreview.Image.Dispose()
                    pcbPreview.Image = Image.FromFile(Application.StartupPath & imagini(index - 1))
                End If
            Case 2     'tipareste
                Print()
            Case 3
                Exporta()
        End Select
    End Sub

    Private Sub Print()
        ' pd_PrintPage counts the pages down; they are set back after printing for the next print.
        Dim nrDiagrama As Integer = NrPaginiDiagrama, nrLegenda As Byte = NrPaginiLegenda
        Try
            PD = New PrintDocument

            Dim paperSize As System.Drawing.Printing.PaperSize = Nothing

            ' If the printer lists no paper with the wanted name, the printer's default paper size
            ' stays in effect.
            If FormatPagina = enumFormatPagina.A4 Then
                For Each paperSize In Me.PD.PrinterSettings.PaperSizes
                    If paperSize.PaperName = "A4" Then
                        PD.DefaultPageSettings.PaperSize = paperSize
                        Exit For
                    End If
                Next paperSize
            Else
                For Each paperSize In Me.PD.PrinterSettings.PaperSizes
                    If paperSize.PaperName = "A3" Then
                        PD.DefaultPageSettings.PaperSize = paperSize
                        Exit For
                    End If
                Next paperSize
            End If

            If (OrientarePagina = enumOrientarePagina.Portret) Then
                PD.DefaultPageSettings.Landscape = False
            Else
                PD.DefaultPageSettings.Landscape = True
            End If
            PD.Print()
        Catch ex As Exception
            MessageBox.Show("A aparut o eroare la listare!", ex.ToString)
        End Try
        NrPaginiDiagrama = nrDiagrama
        NrPaginiLegenda = nrLegenda
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, _
       ByVal ev As PrintPageEventArgs) Handles PD.PrintPage

        Dim img As Image

        If (NrPaginiDiagrama > 0) Then
            ' Pages print last-first: diagram pN down to p1, then legend lM down to l1. Each
            ' printed page lowers its public counter; after p1 a page follows only where legend
            ' pages do.
            img = Image.FromFile(Application.StartupPath & "/temp/p" & NrPaginiDiagrama & ".jpg")
            ev.Graphics.DrawImage(img, ev.PageBounds)
            ' For 2 diagram pages and 1 legend page, the first call prints p2 with more pages to
            ' come, the second prints p1 with more pages to come because a legend page remains,
            ' and the legend branch then prints l1 and ends the job.
            ev.HasMorePages = NrPaginiDiagrama > 1 Or NrPaginiLegenda > 0
            NrPaginiDiagrama -= 1
        Else
            img = Image.FromFile(Application.StartupPath & "/temp/l" & NrPaginiLegenda & ".jpg")
            ev.Graphics.DrawImage(img, ev.PageBounds)
            If (NrPaginiLegenda = 1) Then
                ev.HasMorePages = False
            Else
                ev.HasMorePages = True
            End If
            NrPaginiLegenda -= 1
        End If
        img.Dispose()
        img = Nothing
    End Sub

    Private Sub pd_QueryPageSettings(ByVal sender As Object, _
  ByVal e As QueryPageSettingsEventArgs) Handles PD.QueryPageSettings
        ' This handler runs before each page. Once every diagram page is printed, the legend pages
        ' are forced to A4 portrait, whatever size and orientation the diagram used.
        If NrPaginiDiagrama = 0 Then
            Dim paperSize As System.Drawing.Printing.PaperSize = Nothing
            For Each paperSize In e.PageSettings.PrinterSettings.PaperSizes
                If paperSize.PaperName = "A4" Then
                    e.PageSettings.PaperSize = paperSize
                End If
            Next paperSize
            e.PageSettings.Landscape = False
        End If
    End Sub

    Private Sub Exporta()
        Dim s As String
        If (folderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim arr() As String = System.IO.Directory.GetFiles(Application.StartupPath & "\temp\")
            Try
                For i As Integer = 0 To arr.Length - 1 Step 1
                    s = arr(i)
                    ' The offset 6 skips the "\temp\" part after the startup path, leaving only
                    ' the file name. For example, "<startup>\temp\p1.jpg" is copied as "p1.jpg"
                    ' into the selected folder.
                    FileCopy(s, folderBrowserDialog1.SelectedPath & "\" & s.Substring(Application.StartupPath.Length + 6))
                Next
            Catch e As Exception
                MsgBox(e.Message)
            End Try
        End If
    End Sub

    'pe evenimentul close
    Private Sub frmPreview_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Releases the lock on the image file still on display when the form closes.
        pcbPreview.Image.Dispose()
    End Sub

End Class
