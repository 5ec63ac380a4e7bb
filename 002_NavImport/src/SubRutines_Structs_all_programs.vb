'this structure keeps data about import plotting routines
Public Structure plotstyle
    Public trackenabled As Boolean
    ''' <summary>
    ''' linestyle and txtstyle are structures, so copying a plotstyle copies its nested styles too,
    ''' and editing the copy leaves the original unchanged.
    ''' </summary>
    Public trackstyle As linestyle
    Public trackfont As txtstyle
    ''' <summary>
    ''' String fields in a new structure hold Nothing until assigned.
    ''' </summary>
    Public trackplot As String
    Public tracksize As Double
    Public trackz As Boolean
    
    Public labelenabled As Boolean
    Public labelstyle As linestyle
    Public labelfont As txtstyle
    Public labelstep As Integer
    Public labelz As Boolean

    Public simbenabled As Boolean
    Public simbstyle As linestyle
    Public simbplot As String
    Public simbsize As Double
    Public simbstep As Integer
    Public simbz As Boolean

    Public manual As Boolean
    Public angle As Double

End Structure

'this structure keeps data which will describe navigation data and forwart that to AutoCAD
Public Structure navevent
    Public X As Double 'X coordinate of the event
    Public Y As Double 'y coordinate
    Public Z As Double 'z coordinate
    Public fix As Integer 'New Gps fix
    Public line As String 'line name
End Structure

'this structure represent font properties
Public Structure txtstyle
    Public font As String
    Public align As String
    Public height As Double
    Public width As Double
End Structure

'this structure represent linestyle properties
Public Structure linestyle
    Public color As Integer
    Public weight As Integer
    Public style As Integer
End Structure

'strucure used for parsing textfiles
Public Structure parse
    Public standard As Boolean
    Public delimiter As String
    ''' <summary>
    ''' A new parse has every column field at 0, so any column left unset points at the same index.
    ''' </summary>
    Public X As Integer
    Public Y As Integer
    Public Z As Integer
    Public FIX As Integer
    Public NAME As Integer
End Structure
