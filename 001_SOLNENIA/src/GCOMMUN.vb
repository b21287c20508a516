''' <summary>
''' Paths and tables of the common routines of MCOMMUN, set by their caller.
''' </summary>
Module GCOMMUN
    ''' <summary>Folder that holds IMMOMDB\IMMO.MDB, compacted by CompacteDatabase.</summary>
    Public Gpath As String
    ''' <summary>Folder and file name of the database repaired by RepareDatabase.</summary>
    Public Gpathbase As String
    Public Gmdbname As String
    ''' <summary>File of "index, label" lines that MChargeM loads into Gtablerr.</summary>
    Public GfileM As String
    Public Gnumfichier As Integer
    Public Gtablerr(1000) As String
End Module
