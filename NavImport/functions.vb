' Gathers the helpers behind the navigation plot: a guarded user32 ShowWindow call, a 256-entry
' color table loaded from a binary file or filled with built-in values and drawn as a 16 by 16
' swatch grid, delimited-text splitting, heading and cross geometry for MicroStation Point3d
' values and for integer points, label placement, XML save and load of the plot settings, and
' day-of-year date conversion. The color table runs through most of it: parsetbl fills it,
' fillcoltbl draws it, SaveConfX writes it as 256 nine-digit RGB strings and LoadConfX reads them
' back by index. calcheading returns radians, and crosscalc and txtpnt take radians, each with
' exact special cases at quarter turns. The module keeps no fields, so every result goes back
' through return values or through arguments the caller passes in.
Imports System.IO
Imports System.Xml
Imports System.Globalization

Module functions

    ''' <summary>
    ''' The members hold the nCmdShow codes that user32 ShowWindow expects and are passed straight
    ''' through to it; some names share a value, such as SW_SHOWNORMAL and SW_NORMAL at 1 and
    ''' SW_SHOWMAXIMIZED and SW_MAXIMIZE at 3.
    ''' </summary>
    <Flags()> _
   Public Enum SHOW_WINDOW As Integer
        ''' <summary>Hides the window and activates another window.</summary>
        SW_HIDE = 0
        ''' <summary>Activates and displays a window. If the window is minimized
        ''' or maximized, the system restores it to its original size and
        ''' position. An application should specify this flag when displaying
        ''' the window for the first time.</summary>
        SW_SHOWNORMAL = 1
        ''' <summary>Activates the window and displays it in its current size
        ''' and position.</summary>
        SW_NORMAL = 1
        ''' <summary>Activates the window and displays it as a minimized window.</summary>
        SW_SHOWMINIMIZED = 2
        ''' <summary>Activates the window and displays it as a maximized window.</summary>       
        SW_SHOWMAXIMIZED = 3
        ''' <summary>Maximizes the specified window.</summary>
        SW_MAXIMIZE = 3
        ''' <summary>Displays a window in its most recent size and position.
        ''' This value is similar to <see cref="SW_SHOWNORMAL"/>, except
        ''' the window is not activated.</summary>
        SW_SHOWNOACTIVATE = 4
        ''' <summary>Activates the window and displays it in its current size
        ''' and position.</summary>
        SW_SHOW = 5
        ''' <summary>Minimizes the specified window and activates the next
        ''' top-level window in the Z order.</summary>
        SW_MINIMIZE = 6
        ''' <summary>Displays the window as a minimized window. This value is
        ''' similar to <see cref="SW_SHOWMINIMIZED"/>, except the
        ''' window is not activated.</summary>
        SW_SHOWMINNOACTIVE = 7
        ''' <summary>Displays the window in its current size and position. This
        ''' value is similar to <see cref="SW_SHOW"/>, except the
        ''' window is not activated.</summary>
        SW_SHOWNA = 8
        ''' <summary>Activates and displays the window. If the window is
        ''' minimized or maximized, the system restores it to its original size
        ''' and position. An application should specify this flag when restoring
        ''' a minimized window.</summary>
        SW_RESTORE = 9
        ''' <summary>Sets the show state based on the SW_* value specified in the
        ''' STARTUPINFO structure passed to the CreateProcess function by the
        ''' program that started the application.</summary>
        SW_SHOWDEFAULT = 10
        ''' <summary>Minimizes a window, even if the thread that owns the window
        ''' is not responding. This flag should only be used when minimizing
        ''' windows from a different thread.</summary>
        SW_FORCEMINIMIZE = 11
        ''' <summary>
        ''' Shares the value 11 with SW_FORCEMINIMIZE, so passing it to ShowWindow has the same
        ''' effect.
        ''' </summary>
        SW_MAX = 11
    End Enum

    ''' <summary>
    ''' The Boolean result tells whether the window was visible before the call, not whether the
    ''' call succeeded. A zero handle, which has no window, makes no user32 call.
    ''' </summary>
    Public Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As SHOW_WINDOW) As Boolean
        Return hWnd <> IntPtr.Zero AndAlso User32ShowWindow(hWnd, nCmdShow)
    End Function
    ''' <summary>
    ''' The Declare is bound to the ShowWindow export through Alias, so the public wrapper above can
    ''' keep the plain name, and because it is Private every caller goes through the zero-handle
    ''' check; the enum is passed as its Integer value.
    ''' </summary>
    Private Declare Function User32ShowWindow Lib "user32.dll" Alias "ShowWindow" (ByVal hWnd As IntPtr, ByVal nCmdShow As SHOW_WINDOW) As Boolean


    ''' <summary>
    ''' Loads a 256-color palette from a binary file read as 256 red, green, blue byte triples, 768
    ''' bytes in all. The array is filled in place, not resized, so it must already have at least
    ''' 256 elements. Each byte widens to an Integer in 0 to 255, so Color.FromArgb never rejects a
    ''' channel and every color comes out fully opaque.
    ''' </summary>
    Public Function parsetbl(ByVal tblname As String, ByRef arrRGB() As Color) As Boolean
        Dim ncnt As Integer

        ' The table is only read, so a read-only one loads too. A missing file throws. Nothing is
        ' caught, so the function returns True or throws.
        Using BR As New BinaryReader(File.OpenRead(tblname))
            'valore nullo RGB = 000 = Nero trasparente
            arrRGB(255) = Color.FromArgb(BR.ReadByte, BR.ReadByte, BR.ReadByte)
            ' Slot 255 was taken from the first triple, so the file lists that entry first and
            ' then entries 0 to 254 in order. A file shorter than 768 bytes makes ReadByte throw
            ' EndOfStreamException, and Using still closes the stream; bytes after the 768th are
            ' ignored.
            For ncnt = 0 To 254
                arrRGB(ncnt) = Color.FromArgb(BR.ReadByte, BR.ReadByte, BR.ReadByte)
            Next
        End Using
        Return True

    End Function
    ''' <summary>
    ''' Fills the same 256 slots with a built-in palette and no file. Entries 0 to 14 are single
    ''' colors; from 15 on, an eight-color cycle of cyan, gray, blue, green, red, yellow, magenta
    ''' and orange repeats twice per brightness level, and the level drops by 15 every 16 entries,
    ''' from 240 at index 15 to 30 at index 239. The level for index i is 240 - 15 * ((i - 15) \
    ''' 16): index 100 gives 240 - 75 = 165 and cycle position (100 - 15) Mod 8 = 5, yellow, which
    ''' is the (165, 165, 0) set below.
    ''' </summary>
    Public Function parsetbl(ByRef arrRGB() As Color) As Boolean

        arrRGB(0) = Color.FromArgb(255, 255, 255)
        arrRGB(1) = Color.FromArgb(0, 0, 255)
        arrRGB(2) = Color.FromArgb(0, 255, 0)
        arrRGB(3) = Color.FromArgb(255, 0, 0)
        arrRGB(4) = Color.FromArgb(255, 255, 0)
        arrRGB(5) = Color.FromArgb(255, 0, 255)
        arrRGB(6) = Color.FromArgb(255, 127, 0)
        arrRGB(7) = Color.FromArgb(0, 255, 255)
        arrRGB(8) = Color.FromArgb(64, 64, 64)
        arrRGB(9) = Color.FromArgb(192, 192, 192)
        arrRGB(10) = Color.FromArgb(254, 0, 96)
        arrRGB(11) = Color.FromArgb(160, 224, 0)
        arrRGB(12) = Color.FromArgb(0, 254, 160)
        arrRGB(13) = Color.FromArgb(128, 0, 160)
        arrRGB(14) = Color.FromArgb(176, 176, 176)
        arrRGB(15) = Color.FromArgb(0, 240, 240)
        arrRGB(16) = Color.FromArgb(240, 240, 240)
        arrRGB(17) = Color.FromArgb(0, 0, 240)
        arrRGB(18) = Color.FromArgb(0, 240, 0)
        arrRGB(19) = Color.FromArgb(240, 0, 0)
        arrRGB(20) = Color.FromArgb(240, 240, 0)
        arrRGB(21) = Color.FromArgb(240, 0, 240)
        ' In each level's orange the green channel falls by 5 per level rather than 15, from 122
        ' here down to 52 at index 246.
        arrRGB(22) = Color.FromArgb(240, 122, 0)
        arrRGB(23) = Color.FromArgb(0, 240, 240)
        arrRGB(24) = Color.FromArgb(240, 240, 240)
        arrRGB(25) = Color.FromArgb(0, 0, 240)
        arrRGB(26) = Color.FromArgb(0, 240, 0)
        arrRGB(27) = Color.FromArgb(240, 0, 0)
        arrRGB(28) = Color.FromArgb(240, 240, 0)
        arrRGB(29) = Color.FromArgb(240, 0, 240)
        arrRGB(30) = Color.FromArgb(240, 122, 0)
        arrRGB(31) = Color.FromArgb(0, 225, 225)
        arrRGB(32) = Color.FromArgb(225, 225, 225)
        arrRGB(33) = Color.FromArgb(0, 0, 225)
        arrRGB(34) = Color.FromArgb(0, 225, 0)
        arrRGB(35) = Color.FromArgb(225, 0, 0)
        arrRGB(36) = Color.FromArgb(225, 225, 0)
        arrRGB(37) = Color.FromArgb(225, 0, 225)
        arrRGB(38) = Color.FromArgb(225, 117, 0)
        arrRGB(39) = Color.FromArgb(0, 225, 225)
        arrRGB(40) = Color.FromArgb(225, 225, 225)
        arrRGB(41) = Color.FromArgb(0, 0, 225)
        arrRGB(42) = Color.FromArgb(0, 225, 0)
        arrRGB(43) = Color.FromArgb(225, 0, 0)
        arrRGB(44) = Color.FromArgb(225, 225, 0)
        arrRGB(45) = Color.FromArgb(225, 0, 225)
        arrRGB(46) = Color.FromArgb(225, 117, 0)
        arrRGB(47) = Color.FromArgb(0, 210, 210)
        arrRGB(48) = Color.FromArgb(210, 210, 210)
        arrRGB(49) = Color.FromArgb(0, 0, 210)
        arrRGB(50) = Color.FromArgb(0, 210, 0)
        arrRGB(51) = Color.FromArgb(210, 0, 0)
        arrRGB(52) = Color.FromArgb(210, 210, 0)
        arrRGB(53) = Color.FromArgb(210, 0, 210)
        arrRGB(54) = Color.FromArgb(210, 112, 0)
        arrRGB(55) = Color.FromArgb(0, 210, 210)
        arrRGB(56) = Color.FromArgb(210, 210, 210)
        arrRGB(57) = Color.FromArgb(0, 0, 210)
        arrRGB(58) = Color.FromArgb(0, 210, 0)
        arrRGB(59) = Color.FromArgb(210, 0, 0)
        arrRGB(60) = Color.FromArgb(210, 210, 0)
        arrRGB(61) = Color.FromArgb(210, 0, 210)
        arrRGB(62) = Color.FromArgb(210, 112, 0)
        arrRGB(63) = Color.FromArgb(0, 195, 195)
        arrRGB(64) = Color.FromArgb(195, 195, 195)
        arrRGB(65) = Color.FromArgb(0, 0, 195)
        arrRGB(66) = Color.FromArgb(0, 195, 0)
        arrRGB(67) = Color.FromArgb(195, 0, 0)
        arrRGB(68) = Color.FromArgb(195, 195, 0)
        arrRGB(69) = Color.FromArgb(195, 0, 195)
        arrRGB(70) = Color.FromArgb(195, 107, 0)
        arrRGB(71) = Color.FromArgb(0, 195, 195)
        arrRGB(72) = Color.FromArgb(195, 195, 195)
        arrRGB(73) = Color.FromArgb(0, 0, 195)
        arrRGB(74) = Color.FromArgb(0, 195, 0)
        arrRGB(75) = Color.FromArgb(195, 0, 0)
        arrRGB(76) = Color.FromArgb(195, 195, 0)
        arrRGB(77) = Color.FromArgb(195, 0, 195)
        arrRGB(78) = Color.FromArgb(195, 107, 0)
        arrRGB(79) = Color.FromArgb(0, 180, 180)
        arrRGB(80) = Color.FromArgb(180, 180, 180)
        arrRGB(81) = Color.FromArgb(0, 0, 180)
        arrRGB(82) = Color.FromArgb(0, 180, 0)
        arrRGB(83) = Color.FromArgb(180, 0, 0)
        arrRGB(84) = Color.FromArgb(180, 180, 0)
        arrRGB(85) = Color.FromArgb(180, 0, 180)
        arrRGB(86) = Color.FromArgb(180, 102, 0)
        arrRGB(87) = Color.FromArgb(0, 180, 180)
        arrRGB(88) = Color.FromArgb(180, 180, 180)
        arrRGB(89) = Color.FromArgb(0, 0, 180)
        arrRGB(90) = Color.FromArgb(0, 180, 0)
        arrRGB(91) = Color.FromArgb(180, 0, 0)
        arrRGB(92) = Color.FromArgb(180, 180, 0)
        arrRGB(93) = Color.FromArgb(180, 0, 180)
        arrRGB(94) = Color.FromArgb(180, 102, 0)
        arrRGB(95) = Color.FromArgb(0, 165, 165)
        arrRGB(96) = Color.FromArgb(165, 165, 165)
        arrRGB(97) = Color.FromArgb(0, 0, 165)
        arrRGB(98) = Color.FromArgb(0, 165, 0)
        arrRGB(99) = Color.FromArgb(165, 0, 0)
        arrRGB(100) = Color.FromArgb(165, 165, 0)
        arrRGB(101) = Color.FromArgb(165, 0, 165)
        arrRGB(102) = Color.FromArgb(165, 97, 0)
        arrRGB(103) = Color.FromArgb(0, 165, 165)
        arrRGB(104) = Color.FromArgb(165, 165, 165)
        arrRGB(105) = Color.FromArgb(0, 0, 165)
        arrRGB(106) = Color.FromArgb(0, 165, 0)
        arrRGB(107) = Color.FromArgb(165, 0, 0)
        arrRGB(108) = Color.FromArgb(165, 165, 0)
        arrRGB(109) = Color.FromArgb(165, 0, 165)
        arrRGB(110) = Color.FromArgb(165, 97, 0)
        arrRGB(111) = Color.FromArgb(0, 150, 150)
        arrRGB(112) = Color.FromArgb(150, 150, 150)
        arrRGB(113) = Color.FromArgb(0, 0, 150)
        arrRGB(114) = Color.FromArgb(0, 150, 0)
        arrRGB(115) = Color.FromArgb(150, 0, 0)
        arrRGB(116) = Color.FromArgb(150, 150, 0)
        arrRGB(117) = Color.FromArgb(150, 0, 150)
        arrRGB(118) = Color.FromArgb(150, 92, 0)
        arrRGB(119) = Color.FromArgb(0, 150, 150)
        arrRGB(120) = Color.FromArgb(150, 150, 150)
        arrRGB(121) = Color.FromArgb(0, 0, 150)
        arrRGB(122) = Color.FromArgb(0, 150, 0)
        arrRGB(123) = Color.FromArgb(150, 0, 0)
        arrRGB(124) = Color.FromArgb(150, 150, 0)
        arrRGB(125) = Color.FromArgb(150, 0, 150)
        arrRGB(126) = Color.FromArgb(150, 92, 0)
        arrRGB(127) = Color.FromArgb(0, 135, 135)
        arrRGB(128) = Color.FromArgb(135, 135, 135)
        arrRGB(129) = Color.FromArgb(0, 0, 135)
        arrRGB(130) = Color.FromArgb(0, 135, 0)
        arrRGB(131) = Color.FromArgb(135, 0, 0)
        arrRGB(132) = Color.FromArgb(135, 135, 0)
        arrRGB(133) = Color.FromArgb(135, 0, 135)
        arrRGB(134) = Color.FromArgb(135, 87, 0)
        arrRGB(135) = Color.FromArgb(0, 135, 135)
        arrRGB(136) = Color.FromArgb(135, 135, 135)
        arrRGB(137) = Color.FromArgb(0, 0, 135)
        arrRGB(138) = Color.FromArgb(0, 135, 0)
        arrRGB(139) = Color.FromArgb(135, 0, 0)
        arrRGB(140) = Color.FromArgb(135, 135, 0)
        arrRGB(141) = Color.FromArgb(135, 0, 135)
        arrRGB(142) = Color.FromArgb(135, 87, 0)
        arrRGB(143) = Color.FromArgb(0, 120, 120)
        arrRGB(144) = Color.FromArgb(120, 120, 120)
        arrRGB(145) = Color.FromArgb(0, 0, 120)
        arrRGB(146) = Color.FromArgb(0, 120, 0)
        arrRGB(147) = Color.FromArgb(120, 0, 0)
        arrRGB(148) = Color.FromArgb(120, 120, 0)
        arrRGB(149) = Color.FromArgb(120, 0, 120)
        arrRGB(150) = Color.FromArgb(120, 82, 0)
        arrRGB(151) = Color.FromArgb(0, 120, 120)
        arrRGB(152) = Color.FromArgb(120, 120, 120)
        arrRGB(153) = Color.FromArgb(0, 0, 120)
        arrRGB(154) = Color.FromArgb(0, 120, 0)
        arrRGB(155) = Color.FromArgb(120, 0, 0)
        arrRGB(156) = Color.FromArgb(120, 120, 0)
        arrRGB(157) = Color.FromArgb(120, 0, 120)
        arrRGB(158) = Color.FromArgb(120, 82, 0)
        arrRGB(159) = Color.FromArgb(0, 105, 105)
        arrRGB(160) = Color.FromArgb(105, 105, 105)
        arrRGB(161) = Color.FromArgb(0, 0, 105)
        arrRGB(162) = Color.FromArgb(0, 105, 0)
        arrRGB(163) = Color.FromArgb(105, 0, 0)
        arrRGB(164) = Color.FromArgb(105, 105, 0)
        arrRGB(165) = Color.FromArgb(105, 0, 105)
        arrRGB(166) = Color.FromArgb(105, 77, 0)
        arrRGB(167) = Color.FromArgb(0, 105, 105)
        arrRGB(168) = Color.FromArgb(105, 105, 105)
        arrRGB(169) = Color.FromArgb(0, 0, 105)
        arrRGB(170) = Color.FromArgb(0, 105, 0)
        arrRGB(171) = Color.FromArgb(105, 0, 0)
        arrRGB(172) = Color.FromArgb(105, 105, 0)
        arrRGB(173) = Color.FromArgb(105, 0, 105)
        arrRGB(174) = Color.FromArgb(105, 77, 0)
        arrRGB(175) = Color.FromArgb(0, 90, 90)
        arrRGB(176) = Color.FromArgb(90, 90, 90)
        arrRGB(177) = Color.FromArgb(0, 0, 90)
        arrRGB(178) = Color.FromArgb(0, 90, 0)
        arrRGB(179) = Color.FromArgb(90, 0, 0)
        arrRGB(180) = Color.FromArgb(90, 90, 0)
        arrRGB(181) = Color.FromArgb(90, 0, 90)
        arrRGB(182) = Color.FromArgb(90, 72, 0)
        arrRGB(183) = Color.FromArgb(0, 90, 90)
        arrRGB(184) = Color.FromArgb(90, 90, 90)
        arrRGB(185) = Color.FromArgb(0, 0, 90)
        arrRGB(186) = Color.FromArgb(0, 90, 0)
        arrRGB(187) = Color.FromArgb(90, 0, 0)
        arrRGB(188) = Color.FromArgb(90, 90, 0)
        arrRGB(189) = Color.FromArgb(90, 0, 90)
        arrRGB(190) = Color.FromArgb(90, 72, 0)
        arrRGB(191) = Color.FromArgb(0, 75, 75)
        arrRGB(192) = Color.FromArgb(75, 75, 75)
        arrRGB(193) = Color.FromArgb(0, 0, 75)
        arrRGB(194) = Color.FromArgb(0, 75, 0)
        arrRGB(195) = Color.FromArgb(75, 0, 0)
        arrRGB(196) = Color.FromArgb(75, 75, 0)
        arrRGB(197) = Color.FromArgb(75, 0, 75)
        arrRGB(198) = Color.FromArgb(75, 67, 0)
        arrRGB(199) = Color.FromArgb(0, 75, 75)
        arrRGB(200) = Color.FromArgb(75, 75, 75)
        arrRGB(201) = Color.FromArgb(0, 0, 75)
        arrRGB(202) = Color.FromArgb(0, 75, 0)
        arrRGB(203) = Color.FromArgb(75, 0, 0)
        arrRGB(204) = Color.FromArgb(75, 75, 0)
        arrRGB(205) = Color.FromArgb(75, 0, 75)
        arrRGB(206) = Color.FromArgb(75, 67, 0)
        arrRGB(207) = Color.FromArgb(0, 60, 60)
        arrRGB(208) = Color.FromArgb(60, 60, 60)
        arrRGB(209) = Color.FromArgb(0, 0, 60)
        arrRGB(210) = Color.FromArgb(0, 60, 0)
        arrRGB(211) = Color.FromArgb(60, 0, 0)
        arrRGB(212) = Color.FromArgb(60, 60, 0)
        arrRGB(213) = Color.FromArgb(60, 0, 60)
        arrRGB(214) = Color.FromArgb(60, 62, 0)
        arrRGB(215) = Color.FromArgb(0, 60, 60)
        arrRGB(216) = Color.FromArgb(60, 60, 60)
        arrRGB(217) = Color.FromArgb(0, 0, 60)
        arrRGB(218) = Color.FromArgb(0, 60, 0)
        arrRGB(219) = Color.FromArgb(60, 0, 0)
        arrRGB(220) = Color.FromArgb(60, 60, 0)
        arrRGB(221) = Color.FromArgb(60, 0, 60)
        arrRGB(222) = Color.FromArgb(60, 62, 0)
        arrRGB(223) = Color.FromArgb(0, 45, 45)
        arrRGB(224) = Color.FromArgb(45, 45, 45)
        arrRGB(225) = Color.FromArgb(0, 0, 45)
        arrRGB(226) = Color.FromArgb(0, 45, 0)
        arrRGB(227) = Color.FromArgb(45, 0, 0)
        arrRGB(228) = Color.FromArgb(45, 45, 0)
        arrRGB(229) = Color.FromArgb(45, 0, 45)
        arrRGB(230) = Color.FromArgb(45, 57, 0)
        arrRGB(231) = Color.FromArgb(0, 45, 45)
        arrRGB(232) = Color.FromArgb(45, 45, 45)
        arrRGB(233) = Color.FromArgb(0, 0, 45)
        arrRGB(234) = Color.FromArgb(0, 45, 0)
        arrRGB(235) = Color.FromArgb(45, 0, 0)
        arrRGB(236) = Color.FromArgb(45, 45, 0)
        arrRGB(237) = Color.FromArgb(45, 0, 45)
        arrRGB(238) = Color.FromArgb(45, 57, 0)
        arrRGB(239) = Color.FromArgb(0, 30, 30)
        arrRGB(240) = Color.FromArgb(30, 30, 30)
        arrRGB(241) = Color.FromArgb(0, 0, 30)
        arrRGB(242) = Color.FromArgb(0, 30, 0)
        arrRGB(243) = Color.FromArgb(30, 0, 0)
        arrRGB(244) = Color.FromArgb(30, 30, 0)
        arrRGB(245) = Color.FromArgb(30, 0, 30)
        arrRGB(246) = Color.FromArgb(30, 52, 0)
        arrRGB(247) = Color.FromArgb(0, 30, 30)
        arrRGB(248) = Color.FromArgb(30, 30, 30)
        arrRGB(249) = Color.FromArgb(0, 0, 30)
        arrRGB(250) = Color.FromArgb(0, 30, 0)
        arrRGB(251) = Color.FromArgb(30, 0, 0)
        arrRGB(252) = Color.FromArgb(30, 30, 0)
        arrRGB(253) = Color.FromArgb(30, 0, 30)
        ' Index 254 leaves the pattern with the same light gray as index 9, so the last level
        ' group ends on magenta at index 253.
        arrRGB(254) = Color.FromArgb(192, 192, 192)
        ' Black goes in slot 255, the slot the file overload fills from the first triple of the
        ' file.
        arrRGB(255) = Color.FromArgb(0, 0, 0)
        Return True

    End Function

    ''' <summary>
    ''' Draws the table row by row as a 16 by 16 grid, so entry nrig * 16 + ncol sits at row nrig,
    ''' column ncol. Each cell is cell.X by cell.Y pixels with a one-pixel gap, giving a pitch of
    ''' cell + 1, so the grid reaches 16 * cell.X + 15 pixels right of origin. The array needs 256
    ''' entries; graph is only drawn on, never replaced, and the result is always True.
    ''' </summary>
    Public Function fillcoltbl(ByVal arrRGB() As Color, ByRef graph As Graphics, ByVal origin As Point, ByVal cell As Point) As Boolean
        Dim nrig, ncol As Integer
        Dim Brush As SolidBrush

        For nrig = 0 To 15
            For ncol = 0 To 15
                Brush = New SolidBrush(arrRGB(nrig * 16 + ncol))
                ' Example: origin (10, 20) and cell (8, 6) put entry 35 at row 2, column 3, so its
                ' rectangle starts at x = 10 + 3 * 9 = 37, y = 20 + 2 * 7 = 34 and is 8 by 6.
                graph.FillRectangle(Brush, origin.X + ncol * (cell.X + 1), origin.Y + nrig * (cell.Y + 1), cell.X, cell.Y)
                ' Each brush is disposed right after its one cell is filled, before the next is
                ' created.
                Brush.Dispose()
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' Splits inString on del into rowStrings, which is filled in place although passed ByVal, and
    ''' returns the last filled index in colNumber, so the field count is colNumber + 1. The
    ''' remainder after a match starts one character past the match, so del is expected to be one
    ''' character; CompareMethod.Text lets a letter delimiter match either case. The array must have
    ''' room for every field or the store throws IndexOutOfRangeException, and slots past colNumber
    ''' keep whatever an earlier call left in them.
    ''' </summary>
    Public Function nav_parseInputString(ByVal rowStrings() As String, ByVal inString As String, ByVal del As String, ByVal name As Integer, ByRef colNumber As Integer) As Boolean
        Dim strParse As String
        Dim nfind, nCol As Integer
        Dim flag As Boolean
        nCol = -1
        Do
            ' InStr is 1-based and returns 0 when del is absent, which both sends the whole
            ' remainder to the last field and ends the loop.
            nfind = InStr(inString, del, CompareMethod.Text)
            strParse = ""
            If nfind Then
                strParse = Left$(inString, nfind - 1)
                inString = Mid$(inString, nfind + 1)
            Else
                strParse = inString
            End If
            ' The test holds for every string, so each field is stored, empty ones included:
            ' "a,,b" split on "," gives "a", "" and "b" in slots 0 to 2 with colNumber 2. An empty
            ' inString still stores one empty field at slot 0.
            If Len(strParse) <> 0 Or strParse = "" Then
                nCol = nCol + 1
                rowStrings(nCol) = strParse
            End If
        Loop Until nfind = 0
        If nCol > -1 Then
            colNumber = nCol
            flag = True
            ' A name of 99 skips the check; any other value is the index of a field that must be
            ' non-empty, or the result is False although rowStrings and colNumber are already
            ' filled. A slot never assigned holds Nothing, which VB's = counts as equal to "", so
            ' that also gives False; a name outside the array throws.
            If name <> 99 Then
                If rowStrings(name) = "" Then
                    flag = False
                End If
            End If
        Else
            flag = False
        End If
        Return flag
    End Function

    ''' <summary>
    ''' Returns a direction in radians from dx = pt1.X - pt2.X and dy = pt1.Y - pt2.Y, turning
    ''' counterclockwise from +Y as seen from pt1 toward pt2: 0 when pt2 has equal X and larger Y,
    ''' π/2 when pt2 has smaller X and equal Y, π when pt2 has equal X and smaller Y, 3π/2 when pt2
    ''' has larger X and equal Y. Z is ignored, and equal X and Y give 0.
    ''' </summary>
    Public Function calcheading(ByVal pt1 As MicroStationDGN.Point3d, ByVal pt2 As MicroStationDGN.Point3d) As Double
        Dim angleR As Double
        ' The axis-aligned cases are split off first so the Atan quotient never divides by zero.
        ' Otherwise π - Atan(dx / dy) serves dy > 0 and 2π - Atan(dx / dy) serves dy < 0: dx = -1,
        ' dy = 1 gives π + π/4 = 5π/4, while dx = 1, dy = -1 gives 2π + π/4, slightly more than
        ' one full turn.
        Select Case pt1.X - pt2.X
            Case 0
                If pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI
                Else
                    angleR = 0
                End If
            Case Is > 0
                If pt1.Y - pt2.Y = 0 Then
                    angleR = Math.PI / 2
                ElseIf pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                Else
                    angleR = 2 * Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                End If
            Case Is < 0
                If pt1.Y - pt2.Y = 0 Then
                    angleR = 3 * Math.PI / 2
                ElseIf pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                Else
                    angleR = 2 * Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                End If
            ' Only a NaN dx fails all three comparisons, and the heading is then 0.
            Case Else
                Return 0
        End Select
        Return angleR
    End Function

    ''' <summary>
    ''' Same rules on integer points; / on the Integer differences yields a Double, so the Atan
    ''' ratio is not truncated. Example: pt1 (10, 10) and pt2 (10, 20) give dx = 0, dy = -10 and a
    ''' heading of 0.
    ''' </summary>
    Public Function calcheading(ByVal pt1 As Point, ByVal pt2 As Point) As Double
        Dim angleR As Double
        Select Case pt1.X - pt2.X
            Case 0
                If pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI
                Else
                    angleR = 0
                End If
            Case Is > 0
                If pt1.Y - pt2.Y = 0 Then
                    angleR = Math.PI / 2
                ElseIf pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                Else
                    angleR = 2 * Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                End If
            Case Is < 0
                If pt1.Y - pt2.Y = 0 Then
                    angleR = 3 * Math.PI / 2
                ElseIf pt1.Y - pt2.Y > 0 Then
                    angleR = Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                Else
                    angleR = 2 * Math.PI - Math.Atan((pt1.X - pt2.X) / (pt1.Y - pt2.Y))
                End If
            Case Else
                Return 0
        End Select
        Return angleR
    End Function

    ''' <summary>
    ''' Builds a cross centred on pt1: point1 to point2 and point3 to point4 are two perpendicular
    ''' segments of length size crossing at pt1, turned π/4 from angleR, so a heading of 0 gives a
    ''' diagonal X and a heading of π/4 an upright plus. All four points take pt1.Z.
    ''' </summary>
    Public Function crosscalc(ByVal pt1 As MicroStationDGN.Point3d, ByVal angleR As Double, ByRef point1 As MicroStationDGN.Point3d, ByRef point2 As MicroStationDGN.Point3d, ByRef point3 As MicroStationDGN.Point3d, ByRef point4 As MicroStationDGN.Point3d, ByVal size As Double) As Boolean
        Dim angle As Double
        ' One subtraction of 2π keeps the angle at or below 2π for any angleR up to 15π/4;
        ' negative angles are left as they are and fall to the trigonometric branch.
        angle = angleR + Math.PI / 4
        If angle > 2 * Math.PI Then
            angle = angle - 2 * Math.PI
        End If
        ' Exact quarter-turn values get plain size / 2 offsets so the points carry no
        ' trigonometric residue such as Cos(π/2) of about 6e-17; Select Case compares Doubles for
        ' equality, so only exactly matching values take these branches. Example: angleR = π/4
        ' doubles exactly to π/2, so pt1 (0, 0) and size 10 give point1 (0, 5), point2 (0, -5),
        ' point3 (5, 0), point4 (-5, 0).
        Select Case angle
            Case 0
                point1.X = pt1.X + size / 2
                point1.Y = pt1.Y
                point2.X = pt1.X - size / 2
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + size / 2
                point4.X = pt1.X
                point4.Y = pt1.Y - size / 2
            Case Math.PI / 2
                point1.X = pt1.X
                point1.Y = pt1.Y + size / 2
                point2.X = pt1.X
                point2.Y = pt1.Y - size / 2
                point3.X = pt1.X + size / 2
                point3.Y = pt1.Y
                point4.X = pt1.X - size / 2
                point4.Y = pt1.Y
            Case Math.PI
                point1.X = pt1.X + size / 2
                point1.Y = pt1.Y
                point2.X = pt1.X - size / 2
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + size / 2
                point4.X = pt1.X
                point4.Y = pt1.Y - size / 2
            Case 3 * Math.PI / 2
                point1.X = pt1.X
                point1.Y = pt1.Y + size / 2
                point2.X = pt1.X
                point2.Y = pt1.Y - size / 2
                point3.X = pt1.X + size / 2
                point3.Y = pt1.Y
                point4.X = pt1.X - size / 2
                point4.Y = pt1.Y
            Case 2 * Math.PI
                point1.X = pt1.X + size / 2
                point1.Y = pt1.Y
                point2.X = pt1.X - size / 2
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + size / 2
                point4.X = pt1.X
                point4.Y = pt1.Y - size / 2
            ' General case: point1 and point2 lie size / 2 either way along (Cos, Sin) of the
            ' angle, point3 and point4 along the perpendicular (-Sin, Cos). With angleR 0 the
            ' angle is π/4, so size 10 at the origin gives point1 about (3.54, 3.54), point2
            ' (-3.54, -3.54), point3 (-3.54, 3.54), point4 (3.54, -3.54).
            Case Else
                point1.X = pt1.X + size / 2 * Math.Cos(angle)
                point1.Y = pt1.Y + size / 2 * Math.Sin(angle)
                point2.X = pt1.X - size / 2 * Math.Cos(angle)
                point2.Y = pt1.Y - size / 2 * Math.Sin(angle)
                point3.X = pt1.X - size / 2 * Math.Sin(angle)
                point3.Y = pt1.Y + size / 2 * Math.Cos(angle)
                point4.X = pt1.X + size / 2 * Math.Sin(angle)
                point4.Y = pt1.Y - size / 2 * Math.Cos(angle)
        End Select
        ' Z is copied after the Select so every branch leaves the cross flat at pt1's height.
        point1.Z = pt1.Z
        point2.Z = pt1.Z
        point3.Z = pt1.Z
        point4.Z = pt1.Z
        Return True
    End Function

    ''' <summary>
    ''' Same cross on integer points, with each offset computed as size / xympp / 2 and passed
    ''' through CInt on its own, which rounds half to even: size 10 and xympp 2 give 2.5, rounded to
    ''' 2, so each segment spans 4 units. An xympp of 0 makes the quotient infinite and CInt throws
    ''' OverflowException. No Z is involved.
    ''' </summary>
    Public Function crosscalc(ByVal pt1 As Point, ByVal angleR As Double, ByVal xympp As Double, ByRef point1 As Point, ByRef point2 As Point, ByRef point3 As Point, ByRef point4 As Point, ByVal size As Double) As Boolean
        Dim angle As Double
        angle = angleR + Math.PI / 4
        If angle > 2 * Math.PI Then
            angle = angle - 2 * Math.PI
        End If
        Select Case angle
            Case 0
                point1.X = pt1.X + CInt(size / xympp / 2)
                point1.Y = pt1.Y
                point2.X = pt1.X - CInt(size / xympp / 2)
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + CInt(size / xympp / 2)
                point4.X = pt1.X
                point4.Y = pt1.Y - CInt(size / xympp / 2)
            Case Math.PI / 2
                point1.X = pt1.X
                point1.Y = pt1.Y + CInt(size / xympp / 2)
                point2.X = pt1.X
                point2.Y = pt1.Y - CInt(size / xympp / 2)
                point3.X = pt1.X + CInt(size / xympp / 2)
                point3.Y = pt1.Y
                point4.X = pt1.X - CInt(size / xympp / 2)
                point4.Y = pt1.Y
            Case Math.PI
                point1.X = pt1.X + CInt(size / xympp / 2)
                point1.Y = pt1.Y
                point2.X = pt1.X - CInt(size / xympp / 2)
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + CInt(size / xympp / 2)
                point4.X = pt1.X
                point4.Y = pt1.Y - CInt(size / xympp / 2)
            Case 3 * Math.PI / 2
                point1.X = pt1.X
                point1.Y = pt1.Y + CInt(size / xympp / 2)
                point2.X = pt1.X
                point2.Y = pt1.Y - CInt(size / xympp / 2)
                point3.X = pt1.X + CInt(size / xympp / 2)
                point3.Y = pt1.Y
                point4.X = pt1.X - CInt(size / xympp / 2)
                point4.Y = pt1.Y
            Case 2 * Math.PI
                point1.X = pt1.X + CInt(size / xympp / 2)
                point1.Y = pt1.Y
                point2.X = pt1.X - CInt(size / xympp / 2)
                point2.Y = pt1.Y
                point3.X = pt1.X
                point3.Y = pt1.Y + CInt(size / xympp / 2)
                point4.X = pt1.X
                point4.Y = pt1.Y - CInt(size / xympp / 2)
            Case Else
                point1.X = pt1.X + CInt(size / xympp / 2 * Math.Cos(angle))
                point1.Y = pt1.Y + CInt(size / xympp / 2 * Math.Sin(angle))
                point2.X = pt1.X - CInt(size / xympp / 2 * Math.Cos(angle))
                point2.Y = pt1.Y - CInt(size / xympp / 2 * Math.Sin(angle))
                point3.X = pt1.X - CInt(size / xympp / 2 * Math.Sin(angle))
                point3.Y = pt1.Y + CInt(size / xympp / 2 * Math.Cos(angle))
                point4.X = pt1.X + CInt(size / xympp / 2 * Math.Sin(angle))
                point4.Y = pt1.Y - CInt(size / xympp / 2 * Math.Cos(angle))
        End Select
        Return True
    End Function
    ' this functions outputs the name position
    Public Function txtpnt(ByVal pnt0 As MicroStationDGN.Point3d, ByVal angle As Double, ByVal shift As Double, ByVal align As String) As MicroStationDGN.Point3d
        ' Only the first character of align counts and case is ignored, so "Left", "L" and "l" all
        ' select the left branch. VB's Left returns an empty string for Nothing, so a missing
        ' align reaches the centre branch and the point comes back unchanged.
        align = Left(align, 1)
        Select Case LCase(align)
            Case "l"
                ' Left alignment moves pnt0 by shift along the direction angle, pnt0 + shift *
                ' (Cos, Sin), with the quarter turns written out so they come out exact. Angles
                ' below 0 land in the first open range and angles above 2π in the second, and both
                ' still use the formula. Example: pnt0 (10, 10, 0), angle π/2 and shift 3 give
                ' (10, 13, 0); Z always stays pnt0.Z.
                Select Case angle
                    Case 0
                        txtpnt.X = pnt0.X + shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case Math.PI / 2
                        txtpnt.X = pnt0.X
                        txtpnt.Y = pnt0.Y + shift
                        txtpnt.Z = pnt0.Z
                    Case Math.PI
                        txtpnt.X = pnt0.X - shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case 3 * Math.PI / 2
                        txtpnt.X = pnt0.X
                        txtpnt.Y = pnt0.Y - shift
                        txtpnt.Z = pnt0.Z
                    Case 2 * Math.PI
                        txtpnt.X = pnt0.X + shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case Is < Math.PI / 2
                        txtpnt.X = pnt0.X + shift * (Math.Cos((angle)))
                        txtpnt.Y = pnt0.Y + shift * (Math.Sin((angle)))
                        txtpnt.Z = pnt0.Z
                    Case Is > 3 * Math.PI / 2
                        txtpnt.X = pnt0.X + shift * (Math.Cos((angle)))
                        txtpnt.Y = pnt0.Y + shift * (Math.Sin((angle)))
                        txtpnt.Z = pnt0.Z
                    ' Both halves here use the same formula; only a NaN angle matches neither If,
                    ' and then no coordinate is set.
                    Case Else
                        If angle > Math.PI / 2 And angle < Math.PI Then
                            txtpnt.X = pnt0.X + shift * (Math.Cos((angle)))
                            txtpnt.Y = pnt0.Y + shift * (Math.Sin((angle)))
                            txtpnt.Z = pnt0.Z
                        End If
                        If angle > Math.PI And angle < 3 * Math.PI / 2 Then
                            txtpnt.X = pnt0.X + shift * (Math.Cos((angle)))
                            txtpnt.Y = pnt0.Y + shift * (Math.Sin((angle)))
                            txtpnt.Z = pnt0.Z
                        End If
                End Select
                ' right justification
            Case "r"
                ' Right alignment moves the point by shift against the direction, pnt0 - shift *
                ' (Cos, Sin): angle 0, shift 3 and pnt0 (10, 10, 0) give (7, 10, 0).
                Select Case angle
                    Case 0
                        txtpnt.X = pnt0.X - shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case Math.PI / 2
                        txtpnt.X = pnt0.X
                        txtpnt.Y = pnt0.Y - shift
                        txtpnt.Z = pnt0.Z
                    Case Math.PI
                        txtpnt.X = pnt0.X + shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case 3 * Math.PI / 2
                        txtpnt.X = pnt0.X
                        txtpnt.Y = pnt0.Y + shift
                        txtpnt.Z = pnt0.Z
                    Case 2 * Math.PI
                        txtpnt.X = pnt0.X - shift
                        txtpnt.Y = pnt0.Y
                        txtpnt.Z = pnt0.Z
                    Case Is < Math.PI / 2
                        txtpnt.X = pnt0.X - shift * (Math.Cos((angle)))
                        txtpnt.Y = pnt0.Y - shift * (Math.Sin((angle)))
                        txtpnt.Z = pnt0.Z
                    Case Is > 3 * Math.PI / 2
                        txtpnt.X = pnt0.X - shift * (Math.Cos((angle)))
                        txtpnt.Y = pnt0.Y - shift * (Math.Sin((angle)))
                        txtpnt.Z = pnt0.Z
                    Case Else
                        If angle > Math.PI / 2 And angle < Math.PI Then
                            txtpnt.X = pnt0.X - shift * (Math.Cos((angle)))
                            txtpnt.Y = pnt0.Y - shift * (Math.Sin((angle)))
                            txtpnt.Z = pnt0.Z
                        End If
                        If angle > Math.PI And angle < 3 * Math.PI / 2 Then
                            txtpnt.X = pnt0.X - shift * (Math.Cos((angle)))
                            txtpnt.Y = pnt0.Y - shift * (Math.Sin((angle)))
                            txtpnt.Z = pnt0.Z
                        End If
                End Select
            ' Any first character other than l or r keeps the anchor at pnt0.
            Case Else
                'center justification parameters
                txtpnt.X = pnt0.X
                txtpnt.Y = pnt0.Y
                txtpnt.Z = pnt0.Z
        End Select
        ' Returns the function's own return variable, which the branches above filled field by
        ' field.
        Return txtpnt
    End Function

    ''' <summary>
    ''' Reads plot settings and the color table from the XML that SaveConfX writes into the caller's
    ''' PlotConf and ColorTable. Sections are read in the order Track, Label, Simbol, Orientation,
    ''' ColorTable, each in its own Try; the first failure returns False at once, but fields copied
    ''' from earlier sections stay changed, so False can leave PlotConf partly updated. A section
    ''' that is absent is skipped and its fields keep their old values.
    ''' </summary>
    Public Function LoadConfX(ByVal FileName As String, ByRef PlotConf As Structures.plotstyle, ByRef ColorTable() As Color) As Boolean
        Dim xDoc As XDocument
        Dim ColID, ColR, ColG, ColB As Integer

        Dim line, font As XElement
        Try
            ' With DTD processing prohibited, a file carrying a DOCTYPE throws while loading and
            ' counts as a failure; insignificant whitespace is dropped. A missing, locked or
            ' malformed file returns False before any field is touched.
            Dim settings As New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            settings.DtdProcessing = DtdProcessing.Prohibit
            Using reader As XmlReader = XmlReader.Create(FileName, settings)
                xDoc = XDocument.Load(reader)
            End Using

        Catch ex As Exception
            Return False
        End Try
        Try
            ' Descendants searches the whole tree, so a Track at any depth is read, and when there
            ' are several each one overwrites the last. If the element has any attribute, both
            ' Enabled and UseZ must exist, since .Value on a missing one throws
            ' NullReferenceException; once it has child elements, every child read below must
            ' exist too, and First throws when no LineStyle or Font is found.
            For Each Element As XElement In xDoc.Descendants("Track")
                If Element.HasAttributes Then
                    PlotConf.trackenabled = CBool(Element.Attribute("Enabled").Value)
                    PlotConf.trackz = CBool(Element.Attribute("UseZ").Value)
                End If
                If Element.HasElements Then
                    line = Element.Descendants("LineStyle").First
                    PlotConf.trackstyle.color = CInt(line.Element("Color").Value)
                    PlotConf.trackstyle.weight = CInt(line.Element("Weight").Value)
                    PlotConf.trackstyle.style = CInt(line.Element("Style").Value)
                    font = Element.Descendants("Font").First
                    PlotConf.trackfont.font = font.Element("Name").Value
                    PlotConf.trackfont.align = font.Element("Alignment").Value
                    ' CDbl converts under the current culture, as CStr does in SaveConfX, so
                    ' decimal values round-trip when the file is written and read under the same
                    ' culture.
                    PlotConf.trackfont.height = CDbl(font.Element("Height").Value)
                    PlotConf.trackfont.width = CDbl(font.Element("Width").Value)
                    PlotConf.trackplot = Element.Element("PlotStyle").Value
                    PlotConf.tracksize = CDbl(Element.Element("SimbSize").Value)
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

        Try
            ' Label reads the same line and font layout plus Step and TimeFormat; TimeFormat must
            ' carry an Enabled attribute, and CBool accepts either case of true or false there.
            For Each Element As XElement In xDoc.Descendants("Label")
                If Element.HasAttributes Then
                    PlotConf.labelenabled = CBool(Element.Attribute("Enabled").Value)
                    PlotConf.labelz = CBool(Element.Attribute("UseZ").Value)
                End If
                If Element.HasElements Then
                    line = Element.Descendants("LineStyle").First
                    PlotConf.labelstyle.color = CInt(line.Element("Color").Value)
                    PlotConf.labelstyle.weight = CInt(line.Element("Weight").Value)
                    PlotConf.labelstyle.style = CInt(line.Element("Style").Value)
                    font = Element.Descendants("Font").First
                    PlotConf.labelfont.font = font.Element("Name").Value
                    PlotConf.labelfont.align = font.Element("Alignment").Value
                    PlotConf.labelfont.height = CDbl(font.Element("Height").Value)
                    PlotConf.labelfont.width = CDbl(font.Element("Width").Value)
                    PlotConf.labelstep = CInt(Element.Element("Step").Value)
                    PlotConf.labeltimefmt = Element.Element("TimeFormat").Value
                    PlotConf.LabelTimeEnabled = CBool(Element.Element("TimeFormat").Attribute("Enabled").Value)
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

        Try
            ' Simbol has no Font; it reads line style, Step, PlotStyle and SimbSize, which is what
            ' SaveConfX writes for it.
            For Each Element As XElement In xDoc.Descendants("Simbol")
                If Element.HasAttributes Then
                    PlotConf.simbenabled = CBool(Element.Attribute("Enabled").Value)
                    PlotConf.simbz = CBool(Element.Attribute("UseZ").Value)
                End If
                If Element.HasElements Then
                    line = Element.Descendants("LineStyle").First
                    PlotConf.simbstyle.color = CInt(line.Element("Color").Value)
                    PlotConf.simbstyle.weight = CInt(line.Element("Weight").Value)
                    PlotConf.simbstyle.style = CInt(line.Element("Style").Value)
                    PlotConf.simbstep = CInt(Element.Element("Step").Value)
                    PlotConf.simbplot = Element.Element("PlotStyle").Value
                    PlotConf.simbsize = CDbl(Element.Element("SimbSize").Value)
                End If
            Next
        Catch ex As Exception
            Return False
        End Try

        Try
            For Each Element As XElement In xDoc.Descendants("Orientation")
                If Element.HasAttributes Then
                    PlotConf.manual = CBool(Element.Attribute("IsManual").Value)
                End If
                ' Element.Value joins all text inside Orientation, so it must be a bare number;
                ' anything else makes CDbl throw and returns False after the earlier sections were
                ' already applied.
                PlotConf.angle = CDbl(Element.Value)
            Next
        Catch ex As Exception
            Return False
        End Try

        Try
            For Each Element As XElement In xDoc.Descendants("ColorTable")
                ' Each child is expected to end its name with a three-digit index and hold nine
                ' digits laid out as RRRGGGBBB: an element ID010 holding 254000096 sets slot 10 to
                ' red 254, green 0, blue 96. A channel above 255 makes Color.FromArgb throw and an
                ' index beyond the array throws too; either returns False with earlier slots
                ' already replaced, and slots not listed keep their colors.
                For Each el As XElement In Element.Descendants
                    ColR = CInt(Left(el.Value, 3))
                    ColG = CInt(Right(Left(el.Value, 6), 3))
                    ColB = CInt(Right(el.Value, 3))
                    ColID = CInt(Right(el.Name.ToString, 3))
                    ColorTable(ColID) = Color.FromArgb(ColR, ColG, ColB)
                Next
            Next
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes PlotConf and the 256-entry color table as XML that LoadConfX reads back: a NavCfg
    ''' root holding Track, Label, Simbol, Orientation and ColorTable, with a version attribute of
    ''' 0.1 and a UTF-8 standalone declaration. LoadConfX finds children by name, so the order they
    ''' are added in does not matter to it. File errors are not caught and reach the caller;
    ''' otherwise the result is always True.
    ''' </summary>
    Public Function SaveConfX(ByVal FileName As String, ByVal PlotConf As Structures.plotstyle, ByVal ColorTable() As Color) As Boolean
        Dim ColID, colString As String
        Dim xhead As New XDocument
        Dim Track As XElement = New XElement("Track")
        Dim lblElement As XElement = New XElement("Label")
        Dim simbElement As XElement = New XElement("Simbol")
        Dim cfgElement As XElement = New XElement("NavCfg")
        Dim declaration As XDeclaration
        Dim colTBL As XElement
        Dim linestylx As XElement = New XElement("LineStyle")
        Dim fontex As XElement = New XElement("Font")
        Dim plotstyle As XElement = New XElement("PlotStyle")
        Dim simbsiz As XElement = New XElement("SimbSize")
        Dim lblLineStyle As XElement = New XElement("LineStyle")
        Dim lblFont As XElement = New XElement("Font")
        Dim [STEP] As XElement = New XElement("Step")
        Dim idDate As XElement = New XElement("TimeFormat")
        Dim simbLineStyle As XElement = New XElement("LineStyle")
        Dim simbFont As XElement = New XElement("Font")
        Dim simbPlot As XElement = New XElement("PlotStyle")
        Dim simbSim As XElement = New XElement("SimbSize")
        Dim simbStep As XElement = New XElement("Step")
        Dim angle As XElement = New XElement("Orientation")

        ' Values assigned straight to Value are turned into text by VB's implicit conversion, the
        ' same way CStr formats them below, which is what LoadConfX converts back.
        simbsiz.Value = PlotConf.tracksize
        plotstyle.Value = PlotConf.trackplot
        linestylx.Add(New XElement("Color", CStr(PlotConf.trackstyle.color)))
        linestylx.Add(New XElement("Weight", CStr(PlotConf.trackstyle.weight)))
        linestylx.Add(New XElement("Style", CStr(PlotConf.trackstyle.style)))
        fontex.Add(New XElement("Name", PlotConf.trackfont.font))
        fontex.Add(New XElement("Alignment", PlotConf.trackfont.align))
        fontex.Add(New XElement("Height", CStr(PlotConf.trackfont.height)))
        fontex.Add(New XElement("Width", CStr(PlotConf.trackfont.width)))
        ' CStr writes booleans as True or False, which CBool reads back.
        Track.SetAttributeValue("Enabled", CStr(PlotConf.trackenabled))
        Track.SetAttributeValue("UseZ", CStr(PlotConf.trackz))
        Track.Add(linestylx)
        Track.Add(fontex)
        Track.Add(plotstyle)
        Track.Add(simbsiz)

        cfgElement.Add(Track)

        [STEP].Value = PlotConf.labelstep
        idDate.Value = PlotConf.labeltimefmt
        ' This value goes in without CStr, so LINQ to XML formats it itself, and a Boolean comes
        ' out as lowercase true or false; CBool still reads it, and IsManual below is written the
        ' same way.
        idDate.SetAttributeValue("Enabled", PlotConf.LabelTimeEnabled)
        lblLineStyle.Add(New XElement("Color", CStr(PlotConf.labelstyle.color)))
        lblLineStyle.Add(New XElement("Weight", CStr(PlotConf.labelstyle.weight)))
        lblLineStyle.Add(New XElement("Style", CStr(PlotConf.labelstyle.style)))
        lblFont.Add(New XElement("Name", PlotConf.labelfont.font))
        lblFont.Add(New XElement("Alignment", PlotConf.labelfont.align))
        lblFont.Add(New XElement("Height", CStr(PlotConf.labelfont.height)))
        lblFont.Add(New XElement("Width", CStr(PlotConf.labelfont.width)))
        lblElement.SetAttributeValue("Enabled", CStr(PlotConf.labelenabled))
        lblElement.SetAttributeValue("UseZ", CStr(PlotConf.labelz))
        lblElement.Add(lblLineStyle)
        lblElement.Add(lblFont)
        lblElement.Add([STEP])
        lblElement.Add(idDate)
        cfgElement.Add(lblElement)

        simbStep.Value = PlotConf.simbstep
        simbPlot.Value = PlotConf.simbplot
        simbSim.Value = PlotConf.simbsize
        simbLineStyle.Add(New XElement("Color", CStr(PlotConf.simbstyle.color)))
        simbLineStyle.Add(New XElement("Weight", CStr(PlotConf.simbstyle.weight)))
        simbLineStyle.Add(New XElement("Style", CStr(PlotConf.simbstyle.style)))
        simbElement.SetAttributeValue("Enabled", CStr(PlotConf.simbenabled))
        simbElement.SetAttributeValue("UseZ", CStr(PlotConf.simbz))
        simbElement.Add(simbLineStyle)
        simbElement.Add(simbPlot)
        simbElement.Add(simbSim)
        simbElement.Add(simbStep)
        cfgElement.Add(simbElement)

        angle.Value = PlotConf.angle
        angle.SetAttributeValue("IsManual", PlotConf.manual)
        cfgElement.Add(angle)

        ' Every slot 0 to 255 is written, so ColorTable must have at least 256 entries. Names are
        ' ID plus a three-digit index and values three zero-padded digits per channel: (192, 192,
        ' 192) in slot 9 becomes ID009 holding 192192192, the layout LoadConfX slices apart.
        colTBL = New XElement("ColorTable")
        'memorizzo la tavola colori
        For i As Integer = 0 To 255
            ColID = "ID" & Format(i, "000")
            colString = Format(ColorTable(i).R, "000") & Format(ColorTable(i).G, "000") & Format(ColorTable(i).B, "000")
            colTBL.Add(New XElement(ColID, colString))
        Next
        cfgElement.Add(colTBL)
        cfgElement.SetAttributeValue("version", "0.1")
        declaration = New XDeclaration("1.0", "UTF-8", "yes")
        xhead.Declaration = declaration
        xhead.Add(cfgElement)

        ' SaveOptions.None writes indented output, replacing any existing file at that path.
        xhead.Save(FileName, SaveOptions.None)

        Return True
    End Function

    ''' <summary>
    ''' Turns a year, a 1-based day of the year and a six-digit HHmmss time into a local Date. The
    ''' day is walked through cumulative month lengths, with February at 28 or 29 from
    ''' DateTime.IsLeapYear, and what remains is the day of the month; the pieces are joined as
    ''' yyyy-MM-dd HH:mm:ss and parsed exactly under the invariant culture. IsLeapYear throws
    ''' ArgumentOutOfRangeException for a year outside 1 to 9999, so such a year raises that rather
    ''' than returning False.
    ''' </summary>
    Public Function ConvJulDay(ByVal Year As Integer, ByVal DayOfTheYear As Integer, ByVal HHmmss As String, ByRef ResultDate As Date) As Boolean
        Dim month As Integer
        Dim daysInFebruary As Integer
        Dim DateString As String
        'determines the days of february on the year to evaluate
        If DateTime.IsLeapYear(Year) Then
            daysInFebruary = 29
        Else
            daysInFebruary = 28
        End If
        ' Each Case compares the day with the running total to the end of a month and subtracts
        ' the total before that month. Day 60 of a leap year stops at 31 + 29 = 60, giving month
        ' 2, day 29; in a common year 60 passes 59 and gives month 3, day 1.
        Select Case DayOfTheYear
            Case Is <= 31
                month = 1
            Case Is <= (31 + daysInFebruary)
                DayOfTheYear = DayOfTheYear - 31
                month = 2
            Case Is <= (31 + daysInFebruary + 31)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary)
                month = 3
            Case Is <= (31 + daysInFebruary + 31 + 30)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31)
                month = 4
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30)
                month = 5
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31)
                month = 6
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30)
                month = 7
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31)
                month = 8
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31)
                month = 9
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30)
                month = 10
            Case Is <= (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31 + 30)
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31)
                month = 11
            ' Every day past November's end lands here, so 367 becomes December 32, while zero or
            ' a negative day stays in January as day 0 or below; none of these parse, so the call
            ' below fails.
            Case Else
                DayOfTheYear = DayOfTheYear - (31 + daysInFebruary + 31 + 30 + 31 + 30 + 31 + 31 + 30 + 31 + 30)
                month = 12
        End Select
        ' HHmmss is cut into its first two characters for hours, characters three and four for
        ' minutes and the last two for seconds, so it must be exactly six digits: 123045 becomes
        ' 12:30:45.
        DateString = Format(Year, "0000") & "-" & Format(month, "00") & "-" & Format(DayOfTheYear, "00") & " " & Left(HHmmss, 2) & ":" & Right(Left(HHmmss, 4), 2) & ":" & Right(HHmmss, 2)
        ' AssumeLocal gives the result local Kind; the exact parse also rejects hours above 23 and
        ' minutes or seconds above 59.
        If (Date.TryParseExact(DateString, "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, ResultDate)) Then
            Return True
        Else
            ' On failure ResultDate is set to the current time, not left as it was, so callers
            ' must check the Boolean before using it.
            ResultDate = Date.Now
            Return False
        End If
    End Function

End Module
