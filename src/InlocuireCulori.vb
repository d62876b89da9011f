' Groups the parameters of a color replacement, an old color, a new color and an integer
' tolerance, as plain properties whose Description attributes label them in a property grid.
Imports System.Drawing

Public Class InlocuireCulori
    ''' <summary>
    ''' Both colors start as Color.Empty until set.
    ''' </summary>
    Private colorCuloareVeche As Color
    Private colorCuloareNoua As Color
    ''' <summary>
    ''' The tolerance is stored as given, with no range or sign check.
    ''' </summary>
    Private intToleranta As Integer
    <System.ComponentModel.Description("Toleranta")> _
    Public Property Toleranta() As Integer
        Get
            Return intToleranta
        End Get
        Set(ByVal Value As Integer)
            intToleranta = Value
        End Set
    End Property
    <System.ComponentModel.Description("Culoare veche")> _
    Public Property CuloareVeche() As Color
        Get
            Return colorCuloareVeche
        End Get
        Set(ByVal Value As Color)
            colorCuloareVeche = Value
        End Set
    End Property

    <System.ComponentModel.Description("Culoarea noua")> _
    Public Property CuloareNoua() As Color
        Get
            Return colorCuloareNoua
        End Get
        Set(ByVal Value As Color)
            colorCuloareNoua = Value
        End Set
    End Property
End Class
