''' <summary>
''' Page format of the chart: frmMain reads 0 as A4 and any other value as A3.
''' </summary>
Public Enum enumFormatPagina
    A4 = 0
    A3 = 1
End Enum

''' <summary>
''' Page orientation of the chart: 0 is portrait, any other value landscape.
''' </summary>
Public Enum enumOrientarePagina
    Portret = 0
    Peisaj = 1
End Enum
