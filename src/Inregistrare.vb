''' <summary>
''' Carries two strings, a series and a code, as plain read-write properties with Description
''' attributes; nothing here validates, compares or generates them, and both start as Nothing.
''' </summary>
Public Class Inregistrare
    Private strSerie As String
    Private strCod As String
    <System.ComponentModel.Description("Seria generata la instalarea aplicatiei.")> _
    Public Property Serie() As String
        Get
            Return strSerie
        End Get
        Set(ByVal Value As String)
            strSerie = Value
        End Set
    End Property
    <System.ComponentModel.Description("Codul pentru inregistrarea aplicatiei")> _
    Public Property Cod() As String
        Get
            Return strCod
        End Get
        Set(ByVal Value As String)
            strCod = Value
        End Set
    End Property

End Class
