''' <summary>
''' Stores resize options as four independent properties, each labelled by a Description attribute
''' for a property grid: a target height and width as Integers, and two Boolean flags. By their
''' descriptions, one flag makes height and width read as percentages, and the other keeps the
''' aspect using height alone. The class applies neither rule itself. Setting a flag leaves height
''' and width as they are, and all four values start at 0 or False.
''' </summary>
Public Class Resize
#Region "campuri"
    Private intInaltime As Integer
    Private intLatime As Integer
    Private boolAspect As Boolean
    Private boolProcentual As Boolean
#End Region

#Region "proprietati"
    <System.ComponentModel.Description("Inaltimea in punce a imaginii dorite")> _
    Public Property Inaltime() As Integer
        Get
            Return intInaltime
        End Get
        Set(ByVal Value As Integer)
            intInaltime = Value
        End Set
    End Property
    <System.ComponentModel.Description("Latimea in punce a imaginii dorite")> _
    Public Property Latime() As Integer
        Get
            Return intLatime
        End Get
        Set(ByVal Value As Integer)
            intLatime = Value
        End Set
    End Property
    <System.ComponentModel.Description("Daca este TRUE atunci Inaltimea si Latimea reprezinta procentele cu care va creste sau micsora imaginea")> _
    Public Property Procentual() As Boolean
        Get
            Return boolProcentual
        End Get
        Set(ByVal Value As Boolean)
            boolProcentual = Value
        End Set
    End Property
    <System.ComponentModel.Description("Daca este TRUE atunci imaginea va fi redimensionata cu pastrarea aspectului. In aceasta situatie este luata in calcul numai Inaltimea, Latimea fiind ignorata.")> _
    Public Property Aspect() As Boolean
        Get
            Return boolAspect
        End Get
        Set(ByVal Value As Boolean)
            boolAspect = Value
        End Set
    End Property
#End Region

End Class
