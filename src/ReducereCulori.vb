' Holds the options for reducing an image's color count as plain properties with Description
' attributes: a target number of colors, an error coefficient and a DitheringMode from the imaging
' library.
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging

Public Class ReducereCulori
#Region "campuri"
    ''' <summary>
    ''' Because this is a Byte, the target count can only range from 0 to 255.
    ''' </summary>
    Private byteCulori As Byte
    ''' <summary>
    ''' Stored unchanged; the 0 to 127 range named in the description is not applied here.
    ''' </summary>
    Private intEroareMaxima As Integer
    Private enumModReducere As DitheringMode
#End Region

#Region "proprietati"
    <System.ComponentModel.Description("Numarul de culori la care va fi redusa imaginea")> _
    Public Property Culori() As Byte
        Get
            Return byteCulori
        End Get
        Set(ByVal Value As Byte)
            byteCulori = Value
        End Set
    End Property

    <System.ComponentModel.Description("Coeficientul de eroare folosit la reducerea numarului de culori. Valori adminse intre 0 si 127")> _
    Public Property EroareMaxima() As Integer
        Get
            Return intEroareMaxima
        End Get
        Set(ByVal Value As Integer)
            intEroareMaxima = Value
        End Set
    End Property

    <System.ComponentModel.Description("Algoritmul de reducere a numarului de culori utilizat")> _
    Public Property ModReducere() As DitheringMode
        Get
            Return enumModReducere
        End Get
        Set(ByVal Value As DitheringMode)
            enumModReducere = Value
        End Set
    End Property
#End Region

End Class
