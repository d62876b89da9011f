Imports System.Reflection
Imports GoblenDesigner

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the program's main form as Main does and plays the user in its modal dialogs: each
''' queued step runs on the next open form that it fits; message boxes are recorded and closed.
''' </summary>
Public Class Ui
    Implements IDisposable

    Private Const Ascuns As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    Private ReadOnly pasi As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private ReadOnly vazute As New HashSet(Of Form)
    Private ceas As Timer
    Public ReadOnly Mesaje As New List(Of String)
    ''' <summary>What went wrong inside the dialogs: failed checks and unexpected dialogs.</summary>
    Public ReadOnly Erori As New List(Of Exception)
    Private ReadOnly asteptate As New Dictionary(Of Form, Date)
    Public ReadOnly Main As New frmMain

    Public Sub New()
        Main.Show()
        Application.DoEvents()
        PornesteCeas()
    End Sub

    ''' <summary>
    ''' Mono fires no timer while its own Tick runs, so each step runs on its own timer and a new
    ''' one watches the dialogs that the step opens.
    ''' </summary>
    Private Sub PornesteCeas()
        ceas = New Timer With {.Interval = 50}
        AddHandler ceas.Tick, AddressOf Tic
        ceas.Start()
    End Sub

    ''' <summary>Runs pas on the next form of type T that opens.</summary>
    Public Sub La(Of T As Form)(pas As Action(Of T))
        pasi.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) pas(CType(f, T))))
    End Sub

    ''' <summary>
    ''' Types cale into the file dialog when it opens and presses its Open/Save button. The dialog
    ''' starts in an empty folder: Mono's dialog can hang when it closes while it draws thumbnails.
    ''' </summary>
    Public Sub Fisier(dialog As FileDialog, cale As String)
        dialog.InitialDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "goblen-gol")).FullName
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

    ''' <summary>Raises the control's Click, as a mouse click does.</summary>
    Public Shared Sub Clic(control As Control)
        GetType(Control).GetMethod("OnClick", Ascuns).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>The colours that the image shows, in palette order.</summary>
    Public Function Culori() As Color()
        Dim img = Main.ImageView.Image
        Return Enumerable.Range(0, img.CountColors).Select(Function(i) img.Palette.GetEntry(i)).ToArray()
    End Function

    Public Shared Sub Apasa(buton As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", Ascuns).Invoke(buton.Parent, {New ToolBarButtonClickEventArgs(buton)})
    End Sub

    ''' <summary>Fisier > Deschidere of the file at cale, through the open dialog.</summary>
    Public Sub Deschide(cale As String)
        Fisier(Main.OpenDialog, cale)
        Main.mnuOpen.PerformClick()
    End Sub

    Private Sub Tic(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse vazute.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                vazute.Add(f)
                Mesaje.Add(CStr(Camp(f, "msgbox_text")))
                f.DialogResult = DialogResult.OK
                Continue For
            End If
            Dim pas = pasi.FirstOrDefault(Function(p) p.Key.Invoke(f))
            If pas.Value Is Nothing Then
                ' A dialog that no step expects is closed after a while, and the test fails.
                If Not asteptate.ContainsKey(f) Then asteptate(f) = Date.Now
                If Date.Now - asteptate(f) < TimeSpan.FromSeconds(10) Then Continue For
                Erori.Add(New Exception("Neasteptat: " & f.Text))
                vazute.Add(f)
                f.Close()
                Continue For
            End If
            vazute.Add(f)
            pasi.Remove(pas)
            CType(sender, Timer).Dispose()
            PornesteCeas()
            Try
                pas.Value.Invoke(f)
            Catch ex As Exception
                Erori.Add(ex)
                f.Close()
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ceas.Stop()
        Main.Close()
        Main.Dispose()
        If Erori.Count > 0 Then Throw New AggregateException(Erori)
    End Sub
End Class
