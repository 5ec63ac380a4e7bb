''' <summary>
''' Local Structures.
''' These structures exist to store the settings values.
''' Module members are promoted to the namespace, so these structures can be named as
''' NavImport.linestyle and so on, without the module name.
''' </summary>
Public Module Structures

    ''' <summary>
    ''' Describes a style of line (style, weight, color)
    ''' </summary>
    ''' <remarks>
    ''' To allow for the correct drawing of the line on the screen or as json files
    ''' </remarks>
    Public Structure linestyle
        ''' <summary>
        ''' Color of the line (windows RGB number)
        ''' </summary>
        Dim color As Integer
        ''' <summary>
        ''' Width (pwn or pts) of the line
        ''' </summary>
        Dim weight As Integer
        ''' <summary>
        ''' Style of the line
        ''' </summary>
        Dim style As Integer
    End Structure

    ''' <summary>
    ''' A value type, so assigning a navevent or passing it ByVal copies every field. Changing the
    ''' copy leaves the original untouched, and that includes an item read out of a List(Of
    ''' navevent).
    ''' </summary>
    Public Structure navevent
        Dim X As Double
        Dim Y As Double
        Dim Z As Double
        Dim fix As Integer
        ''' <summary>
        ''' Nothing, not an empty string, until it is assigned.
        ''' </summary>
        Dim line As String
        ''' <summary>
        ''' Until it is set, this holds Date.MinValue, which cannot be told apart from a real time
        ''' at that instant.
        ''' </summary>
        Dim time As Date
        ''' <summary>
        ''' Heading, KP (metres), DCC, layback, fish offset and fish height, read by the Coda
        ''' export. No parser sets them.
        ''' </summary>
        Dim Heading As Double
        Dim KP As Double
        Dim DCC As Double
        Dim Layback As Double
        Dim FishOffset As Double
        Dim FishHeight As Double

        ''' <summary>
        ''' The survey line's name under the name the exports and the profile view read: the
        ''' same value as line, which the parsers set.
        ''' </summary>
        Public Property RunlineName As String
            Get
                Return line
            End Get
            Set(value As String)
                line = value
            End Set
        End Property
    End Structure

    ''' <summary>
    ''' A named range of the track: StartIndex to EndIndex, both inclusive.
    ''' </summary>
    Public Structure NavRange
        Dim Name As String
        Dim StartIndex As Integer
        Dim EndIndex As Integer
    End Structure

    Public Structure parse
        ''' <summary>
        ''' Standard NMEA/Sial/Posmv formats (column widths defined bij first line)
        ''' </summary>
        Dim standard As Boolean
        ''' <summary>
        ''' Single delimiter
        ''' </summary>
        Dim delimiter As String
        ''' <summary>
        ''' These Integer fields start at 0 in a new parse, so an unassigned field looks the same as
        ''' one set to 0.
        ''' </summary>
        Dim X As Integer
        Dim Y As Integer
        Dim Z As Integer
        Dim FIX As Integer
        Dim NAME As Integer
        Dim TIME1 As Integer
        Dim TIME2 As Integer
        ''' <summary>
        ''' Nothing until it is assigned.
        ''' </summary>
        Dim TIMEFMT As String
    End Structure

    ''' <summary>
    ''' Structure to store the creation settings
    ''' </summary>
    Public Structure plotstyle
        ''' <summary>
        ''' Track line enable
        ''' </summary>
        Dim trackenabled As Boolean

        ''' <summary>
        ''' Track line style
        ''' </summary>
        Dim trackstyle As linestyle

        ''' <summary>
        ''' text style
        ''' </summary>
        Dim trackfont As txtstyle

        ''' <summary>
        ''' Plot this plot (track lines pen)
        ''' </summary>
        Dim trackplot As String

        ''' <summary>
        ''' Track height
        ''' </summary>
        Dim tracksize As Double

        ''' <summary>
        ''' Add z value to track positions
        ''' </summary>
        Dim trackz As Boolean

        ''' <summary>
        ''' Track label enable
        ''' </summary>
        Dim labelenabled As Boolean
        ''' <summary>
        ''' Label linestyle
        ''' </summary>
        Dim labelstyle As linestyle

        ''' <summary>
        ''' Label text style
        ''' </summary>
        Dim labelfont As txtstyle
        ''' <summary>
        ''' Label step
        ''' </summary>
        Dim labelstep As Integer
        ''' <summary>
        ''' Add z value to label positions
        ''' </summary>
        Dim labelz As Boolean

        Dim labeltimefmt As String
        Dim LabelTimeEnabled As Boolean

        ''' <summary>
        ''' Track symbol (waypoint) enable / disable
        ''' </summary>
        Dim simbenabled As Boolean
        ''' <summary>
        ''' Track symbol style (color, line thickness)
        ''' </summary>
        Dim simbstyle As linestyle
        ''' <summary>
        ''' Track symbol plotfile
        ''' </summary>
        Dim simbplot As String
        ''' <summary>
        ''' Track symbol size
        ''' </summary>
        Dim simbsize As Double
        ''' <summary>
        ''' Symbol plotfile: use only every simbstep symbol (hide others) (positive values only)
        ''' </summary>
        Dim simbstep As Integer
        ''' <summary>
        ''' Add z value
        ''' </summary>
        Dim simbz As Boolean

        Dim manual As Boolean

        Dim angle As Double
    End Structure

    ''' <summary>
    ''' Describes a style of text (Font name, color, size, alignment)
    ''' </summary>
    Public Structure txtstyle
        ''' <summary>
        ''' Font name used on screen or plotfile
        ''' </summary>
        Dim font As String
        ''' <summary>
        ''' Description of the alignment
        ''' </summary>
        Dim align As String

        ''' <summary>
        ''' Height of the text
        ''' </summary>
        Dim height As Double
        Dim width As Double
    End Structure
End Module
