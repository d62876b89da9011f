''' <summary>
''' Holds page layout settings for a property grid. Four Byte margins, each limited to 0 to 255 and
''' described as pixels left free on one side, are grouped under the Margini category. A page format
''' and an orientation, taken from two enums, are grouped under Format. Stanga, Dreapta and Jos
''' carry DefaultValue attributes that match their initial field values of 0, 0 and 11, so a grid
''' shows those values as unchanged and can reset to them; Sus starts at 0 without such an
''' attribute. The two enum fields start at the default value of their types, and no setter
''' validates or links properties.
''' </summary>
Public Class settingsParameters
    Private byteStanga As Byte = 0
    Private byteDreapta As Byte = 0
    Private byteSus As Byte = 0
    Private byteJos As Byte = 11
    Private FormatP As enumFormatPagina
    Private OrientareP As enumOrientarePagina
    <System.ComponentModel.CategoryAttribute("Margini"), System.ComponentModel.Description("Numarul de pixeli lasati liberi in stanga paginii"), System.ComponentModel.DefaultValue(GetType(Byte), "0")> _
        Public Property Stanga() As Byte
        Get
            Return byteStanga
        End Get
        Set(ByVal Value As Byte)
            byteStanga = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Margini"), System.ComponentModel.Description("Numarul de pixeli lasati liberi in dreapta paginii"), System.ComponentModel.DefaultValue(GetType(Byte), "0")> _
        Public Property Dreapta() As Byte
        Get
            Return byteDreapta
        End Get
        Set(ByVal Value As Byte)
            byteDreapta = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Margini"), System.ComponentModel.Description("Numarul de pixeli lasati liberi in partea de sus paginii")> _
        Public Property Sus() As Byte
        Get
            Return byteSus
        End Get
        Set(ByVal Value As Byte)
            byteSus = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Margini"), System.ComponentModel.DefaultValue(GetType(Byte), "11"), System.ComponentModel.Description("Numarul de pixeli lasati liberi in jos paginii")> _
        Public Property Jos() As Byte
        Get
            Return byteJos
        End Get
        Set(ByVal Value As Byte)
            byteJos = Value
        End Set
    End Property

    <System.ComponentModel.CategoryAttribute("Format"), System.ComponentModel.Description("Formatul de pagina pe care se va face listarea")> _
    Public Property FormatPagina() As enumFormatPagina
        Get
            Return FormatP
        End Get
        Set(ByVal Value As enumFormatPagina)
            FormatP = Value
        End Set
    End Property
    <System.ComponentModel.CategoryAttribute("Format"), System.ComponentModel.Description("Orientarea paginii")> _
    Public Property OrientarePagina() As enumOrientarePagina
        Get
            Return OrientareP
        End Get
        Set(ByVal Value As enumOrientarePagina)
            OrientareP = Value
        End Set
    End Property

End Class
