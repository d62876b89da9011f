Imports System.Reflection
Imports GoblenDesigner

''' <summary>
''' Opens the program's main form as Main does and plays the user in its modal dialogs: each
''' queued step runs on the next open form that it fits; message boxes are recorded and closed.
''' </summary>
Public Class Ui
    Implements IDisposable

    Private Const Ascuns As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    Private ReadOnly pasi As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly vazute As New HashSet(Of Form)
    Private WithEvents ceas As New Timer With {.Interval = 50}
    Public ReadOnly Mesaje As New List(Of String)
    Public ReadOnly Main As New frmMain

    Public Sub New()
        Main.Show()
        Application.DoEvents()
        ceas.Start()
    End Sub

    ''' <summary>Runs pas on the next form of type T that opens.</summary>
    Public Sub La(Of T As Form)(pas As Action(Of T))
        pasi.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) pas(CType(f, T))))
    End Sub

    ''' <summary>Types cale into the file dialog when it opens and presses its Open/Save button.</summary>
    Public Sub Fisier(dialog As FileDialog, cale As String)
        pasi.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f Is Camp(dialog, "form"),
            Sub(f)
                CType(Camp(dialog, "fileNameComboBox"), ComboBox).Text = cale
                GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Ascuns).Invoke(dialog, {Nothing, EventArgs.Empty})
            End Sub))
    End Sub

    ''' <summary>Chooses the folder cale in the folder dialog when it opens and presses OK.</summary>
    Public Sub Dosar(dialog As FolderBrowserDialog, cale As String)
        pasi.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(f) f Is Camp(dialog, "form"),
            Sub(f)
                dialog.SelectedPath = cale
                CType(Camp(dialog, "okButton"), Button).PerformClick()
            End Sub))
    End Sub

    Public Shared Function Camp(obiect As Object, nume As String) As Object
        Dim t = obiect.GetType()
        While t.GetField(nume, Ascuns) Is Nothing
            t = t.BaseType
        End While
        Return t.GetField(nume, Ascuns).GetValue(obiect)
    End Function

    Public Shared Sub Apasa(buton As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Ascuns).Invoke(buton.Parent, {New ToolBarButtonClickEventArgs(buton)})
    End Sub

    ''' <summary>Fisier > Deschidere of the file at cale, through the open dialog.</summary>
    Public Sub Deschide(cale As String)
        Fisier(Main.OpenDialog, cale)
        Main.mnuOpen.PerformClick()
    End Sub

    Private Sub Tic(sender As Object, e As EventArgs) Handles ceas.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse vazute.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                vazute.Add(f)
                Mesaje.Add(CStr(Camp(f, "msgbox_text")))
                f.DialogResult = DialogResult.OK
                Continue For
            End If
            Dim pas = pasi.FirstOrDefault(Function(p) p.Key.Invoke(f))
            If pas.Value Is Nothing Then Continue For
            vazute.Add(f)
            pasi.Remove(pas)
            pas.Value.Invoke(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ceas.Stop()
        Main.Close()
        Main.Dispose()
    End Sub
End Class
