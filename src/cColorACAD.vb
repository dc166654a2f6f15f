' Holds the program's fixed drawing colors, a 256-slot indexed color table and a modal color
' picker over a ten-entry palette. SetACADColors fills the table (slots 8 to 255) and seven named
' primaries, all held outside this class. It must run before FindACAD_Color, which scans that
' table to turn a Color back into a three-digit index string. LoadColorPicker parses
' space-separated color and label lists into the palette and txtColor, shows the one ColorPicker
' form this instance owns, and copies the edited palette back only when the form reports ColorOk.
' ColorToChangeTo, OkToChangeColor and PreviouseColor then read the latest dialog's outcome from
' that same form.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports SelreBex.mDeclare

Public Class cColorACAD

    Public panelColordefault As Color = Color.White

    'Furniture Colors
    Public Color_1 As Color = ColorTranslator.FromOle(13670504)
    Public Color_2 As Color = ColorTranslator.FromOle(13658216)
    Public Color_3 As Color = ColorTranslator.FromOle(13658264)
    Public Color_4 As Color = ColorTranslator.FromOle(13658320)
    Public Color_5 As Color = ColorTranslator.FromOle(9988304)
    Public Color_6 As Color = ColorTranslator.FromOle(6868176)
    Public Color_7 As Color = ColorTranslator.FromOle(6868120)
    Public Color_8 As Color = ColorTranslator.FromOle(6868072)
    Public Color_9 As Color = ColorTranslator.FromOle(10013800)
    Public Color_10 As Color = ColorTranslator.FromOle(13683816)


    'Tile Colors
    Public tileColorSteel As Color = ColorTranslator.FromOle(RGB(216, 216, 216))
    Public tileColorOpen As Color = ColorTranslator.FromOle(RGB(248, 248, 255))
    ''' <summary>
    ''' Equal to table slot 36, so FindACAD_Color maps this tile color to "036"; tileColorLaminate
    ''' likewise matches slot 44 and tileColorGrasscloth slot 78.
    ''' </summary>
    Public tileColorWood As Color = ColorTranslator.FromOle(RGB(128, 64, 0))
    Public tileColorLaminate As Color = ColorTranslator.FromOle(RGB(152, 116, 0))
    ''' <summary>
    ''' Equal to table slot 9, so the lookup returns "009" for it through the single-digit branch.
    ''' </summary>
    Public tileColorPerforated As Color = ColorTranslator.FromOle(RGB(192, 192, 192))
    Public tileColorWhiteboard As Color = ColorTranslator.FromOle(RGB(245, 245, 245))
    Public tileColorNone As Color = ColorTranslator.FromOle(RGB(48, 52, 48))
    Public tileColorGlazed As Color = ColorTranslator.FromOle(RGB(128, 255, 255))
    ''' <summary>
    ''' The nearest table entry, slot 153, has blue 208 rather than 248, so this color matches no
    ''' slot and FindACAD_Color returns "999" for it.
    ''' </summary>
    Public tileColorTackable As Color = ColorTranslator.FromOle(RGB(104, 152, 248))
    Public tileColorSpecial As Color = ColorTranslator.FromOle(RGB(255, 255, 128))
    Public tileColorFabric As Color = ColorTranslator.FromOle(RGB(104, 152, 208))
    Public tileColorGrasscloth As Color = ColorTranslator.FromOle(RGB(40, 76, 0))
    ''' <summary>
    ''' No table slot holds RGB(165, 136, 135), so this color also looks up as "999".
    ''' </summary>
    Public tileColorFundation As Color = ColorTranslator.FromOle(RGB(165, 136, 135))

    'Partition Panels
    Public panelColorLaminate As Color = ColorTranslator.FromOle(RGB(214, 212, 200))
    ''' <summary>
    ''' Same value as tileColorSteel; colorLaminate below repeats panelColorLaminate and colorWood
    ''' repeats tileColorWood. Each is a separate instance field, so changing one leaves the other
    ''' as it was.
    ''' </summary>
    Public colorSteel As Color = ColorTranslator.FromOle(RGB(216, 216, 216))
    Public colorLaminate As Color = ColorTranslator.FromOle(RGB(214, 212, 200))
    Public colorWood As Color = ColorTranslator.FromOle(RGB(128, 64, 0))
    
    ''' <summary>
    ''' Declared with bounds 0 to 10; LoadColorPicker reads and writes slots 1 to 10 and does not
    ''' touch slot 0 of ColorPal_Color or ColorPal_Label.
    ''' </summary>
    Public ColorPal_Color(10) As Color
    Public ColorPal_Label(10) As String
    Public ColorPal_Code(10) As String
    ''' <summary>
    ''' Backing field for ColorToLoad; LoadColorPicker sets it through the property before showing
    ''' the dialog.
    ''' </summary>
    Private Color_Load As Color
    ''' <summary>
    ''' One picker form is created with each cColorACAD and reused by every LoadColorPicker call.
    ''' ShowDialog hides a form on close without disposing it, so the result properties below can
    ''' still read it after the dialog returns.
    ''' </summary>
    Dim ColorPicker As New frmColorPicker
    ''' <summary>
    ''' Assigns fixed colors into the indexed table and the seven named primaries. The named values
    ''' equal slots 10, 50, 90, 130, 170, 210 and 255. Slots below 8 are not set here, and
    ''' FindACAD_Color never reads them.
    ''' </summary>
    Sub SetACADColors()
        ACAD_Color_Red = ColorTranslator.FromOle(RGB(255, 0, 0))
        ACAD_Color_Yellow = ColorTranslator.FromOle(RGB(255, 255, 0))
        ACAD_Color_Green = ColorTranslator.FromOle(RGB(0, 255, 0))
        ACAD_Color_Cyan = ColorTranslator.FromOle(RGB(0, 255, 255))
        ACAD_Color_Blue = ColorTranslator.FromOle(RGB(0, 0, 255))
        ACAD_Color_Magenta = ColorTranslator.FromOle(RGB(255, 0, 255))
        ACAD_Color_White = ColorTranslator.FromOle(RGB(255, 255, 255))

        ' Slots 8 and 9 are grays. From 10 to 249 the slots run in groups of ten, each a hue. Even
        ' slots step the full color down through 255, 208, 152, 128 and 80, and each odd slot is a
        ' lighter tint of the one before it. For example, 10 is RGB(255, 0, 0), 11 is RGB(255,
        ' 128, 128) and 12 is RGB(208, 0, 0).
        ACAD_Color(8) = ColorTranslator.FromOle(RGB(128, 128, 128))
        ACAD_Color(9) = ColorTranslator.FromOle(RGB(192, 192, 192))
        ACAD_Color(10) = ColorTranslator.FromOle(RGB(255, 0, 0))
        ACAD_Color(11) = ColorTranslator.FromOle(RGB(255, 128, 128))
        ACAD_Color(12) = ColorTranslator.FromOle(RGB(208, 0, 0))
        ACAD_Color(13) = ColorTranslator.FromOle(RGB(208, 104, 104))
        ACAD_Color(14) = ColorTranslator.FromOle(RGB(152, 0, 0))
        ACAD_Color(15) = ColorTranslator.FromOle(RGB(152, 76, 80))
        ACAD_Color(16) = ColorTranslator.FromOle(RGB(128, 0, 0))
        ACAD_Color(17) = ColorTranslator.FromOle(RGB(128, 64, 64))
        ACAD_Color(18) = ColorTranslator.FromOle(RGB(80, 0, 0))
        ACAD_Color(19) = ColorTranslator.FromOle(RGB(80, 40, 40))
        ACAD_Color(20) = ColorTranslator.FromOle(RGB(255, 64, 0))
        ACAD_Color(21) = ColorTranslator.FromOle(RGB(255, 160, 128))
        ACAD_Color(22) = ColorTranslator.FromOle(RGB(208, 52, 0))
        ACAD_Color(23) = ColorTranslator.FromOle(RGB(208, 128, 104))
        ACAD_Color(24) = ColorTranslator.FromOle(RGB(152, 40, 0))
        ACAD_Color(25) = ColorTranslator.FromOle(RGB(152, 96, 80))
        ACAD_Color(26) = ColorTranslator.FromOle(RGB(128, 32, 0))
        ACAD_Color(27) = ColorTranslator.FromOle(RGB(128, 80, 64))
        ACAD_Color(28) = ColorTranslator.FromOle(RGB(80, 20, 0))
        ACAD_Color(29) = ColorTranslator.FromOle(RGB(80, 48, 40))
        ACAD_Color(30) = ColorTranslator.FromOle(RGB(255, 128, 0))
        ACAD_Color(31) = ColorTranslator.FromOle(RGB(255, 192, 128))
        ACAD_Color(32) = ColorTranslator.FromOle(RGB(208, 104, 0))
        ACAD_Color(33) = ColorTranslator.FromOle(RGB(208, 152, 104))
        ACAD_Color(34) = ColorTranslator.FromOle(RGB(152, 76, 0))
        ACAD_Color(35) = ColorTranslator.FromOle(RGB(152, 116, 80))
        ACAD_Color(36) = ColorTranslator.FromOle(RGB(128, 64, 0))
        ACAD_Color(37) = ColorTranslator.FromOle(RGB(128, 96, 64))
        ACAD_Color(38) = ColorTranslator.FromOle(RGB(80, 40, 0))
        ACAD_Color(39) = ColorTranslator.FromOle(RGB(80, 56, 40))
        ACAD_Color(40) = ColorTranslator.FromOle(RGB(255, 192, 0))
        ACAD_Color(41) = ColorTranslator.FromOle(RGB(255, 224, 128))
        ACAD_Color(42) = ColorTranslator.FromOle(RGB(208, 152, 0))
        ACAD_Color(43) = ColorTranslator.FromOle(RGB(208, 180, 104))
        ACAD_Color(44) = ColorTranslator.FromOle(RGB(152, 116, 0))
        ACAD_Color(45) = ColorTranslator.FromOle(RGB(152, 132, 80))
        ACAD_Color(46) = ColorTranslator.FromOle(RGB(128, 96, 0))
        ACAD_Color(47) = ColorTranslator.FromOle(RGB(128, 112, 64))
        ACAD_Color(48) = ColorTranslator.FromOle(RGB(80, 56, 0))
        ACAD_Color(49) = ColorTranslator.FromOle(RGB(80, 68, 40))
        ACAD_Color(50) = ColorTranslator.FromOle(RGB(255, 255, 0))
        ACAD_Color(51) = ColorTranslator.FromOle(RGB(255, 255, 128))
        ACAD_Color(52) = ColorTranslator.FromOle(RGB(208, 204, 0))
        ACAD_Color(53) = ColorTranslator.FromOle(RGB(208, 204, 104))
        ACAD_Color(54) = ColorTranslator.FromOle(RGB(152, 152, 0))
        ACAD_Color(55) = ColorTranslator.FromOle(RGB(152, 152, 80))
        ACAD_Color(56) = ColorTranslator.FromOle(RGB(128, 128, 0))
        ACAD_Color(57) = ColorTranslator.FromOle(RGB(128, 128, 64))
        ACAD_Color(58) = ColorTranslator.FromOle(RGB(80, 76, 0))
        ACAD_Color(59) = ColorTranslator.FromOle(RGB(80, 76, 40))
        ACAD_Color(60) = ColorTranslator.FromOle(RGB(192, 255, 0))
        ACAD_Color(61) = ColorTranslator.FromOle(RGB(224, 255, 128))
        ACAD_Color(62) = ColorTranslator.FromOle(RGB(152, 204, 0))
        ACAD_Color(63) = ColorTranslator.FromOle(RGB(176, 204, 104))
        ACAD_Color(64) = ColorTranslator.FromOle(RGB(112, 152, 0))
        ACAD_Color(65) = ColorTranslator.FromOle(RGB(136, 152, 80))
        ACAD_Color(66) = ColorTranslator.FromOle(RGB(96, 128, 0))
        ACAD_Color(67) = ColorTranslator.FromOle(RGB(112, 128, 64))
        ACAD_Color(68) = ColorTranslator.FromOle(RGB(56, 76, 0))
        ACAD_Color(69) = ColorTranslator.FromOle(RGB(64, 76, 40))
        ACAD_Color(70) = ColorTranslator.FromOle(RGB(128, 225, 0))
        ACAD_Color(71) = ColorTranslator.FromOle(RGB(192, 255, 128))
        ACAD_Color(72) = ColorTranslator.FromOle(RGB(104, 204, 0))
        ACAD_Color(73) = ColorTranslator.FromOle(RGB(152, 204, 104))
        ACAD_Color(74) = ColorTranslator.FromOle(RGB(80, 152, 0))
        ACAD_Color(75) = ColorTranslator.FromOle(RGB(112, 152, 80))
        ACAD_Color(76) = ColorTranslator.FromOle(RGB(64, 128, 0))
        ACAD_Color(77) = ColorTranslator.FromOle(RGB(96, 128, 64))
        ACAD_Color(78) = ColorTranslator.FromOle(RGB(40, 76, 0))
        ACAD_Color(79) = ColorTranslator.FromOle(RGB(56, 76, 40))
        ACAD_Color(80) = ColorTranslator.FromOle(RGB(64, 255, 0))
        ACAD_Color(81) = ColorTranslator.FromOle(RGB(160, 255, 128))
        ACAD_Color(82) = ColorTranslator.FromOle(RGB(48, 204, 0))
        ACAD_Color(83) = ColorTranslator.FromOle(RGB(128, 204, 104))
        ACAD_Color(84) = ColorTranslator.FromOle(RGB(40, 152, 0))
        ACAD_Color(85) = ColorTranslator.FromOle(RGB(96, 152, 80))
        ACAD_Color(86) = ColorTranslator.FromOle(RGB(32, 128, 0))
        ACAD_Color(87) = ColorTranslator.FromOle(RGB(80, 128, 64))
        ACAD_Color(88) = ColorTranslator.FromOle(RGB(16, 76, 0))
        ACAD_Color(89) = ColorTranslator.FromOle(RGB(48, 76, 40))
        ACAD_Color(90) = ColorTranslator.FromOle(RGB(0, 255, 0))
        ACAD_Color(91) = ColorTranslator.FromOle(RGB(128, 255, 128))
        ACAD_Color(92) = ColorTranslator.FromOle(RGB(0, 204, 0))
        ACAD_Color(93) = ColorTranslator.FromOle(RGB(104, 204, 104))
        ACAD_Color(94) = ColorTranslator.FromOle(RGB(0, 152, 0))
        ACAD_Color(95) = ColorTranslator.FromOle(RGB(80, 152, 80))
        ACAD_Color(96) = ColorTranslator.FromOle(RGB(0, 128, 0))
        ACAD_Color(97) = ColorTranslator.FromOle(RGB(64, 128, 64))
        ACAD_Color(98) = ColorTranslator.FromOle(RGB(0, 76, 0))
        ACAD_Color(99) = ColorTranslator.FromOle(RGB(40, 76, 40))
        ACAD_Color(100) = ColorTranslator.FromOle(RGB(0, 255, 64))
        ACAD_Color(101) = ColorTranslator.FromOle(RGB(128, 255, 160))
        ACAD_Color(102) = ColorTranslator.FromOle(RGB(0, 204, 48))
        ACAD_Color(103) = ColorTranslator.FromOle(RGB(104, 204, 128))
        ACAD_Color(104) = ColorTranslator.FromOle(RGB(0, 152, 40))
        ACAD_Color(105) = ColorTranslator.FromOle(RGB(80, 152, 96))
        ACAD_Color(106) = ColorTranslator.FromOle(RGB(0, 128, 32))
        ACAD_Color(107) = ColorTranslator.FromOle(RGB(64, 128, 80))
        ACAD_Color(108) = ColorTranslator.FromOle(RGB(0, 76, 16))
        ACAD_Color(109) = ColorTranslator.FromOle(RGB(40, 76, 48))
        ACAD_Color(110) = ColorTranslator.FromOle(RGB(0, 255, 128))
        ACAD_Color(111) = ColorTranslator.FromOle(RGB(128, 255, 192))
        ACAD_Color(112) = ColorTranslator.FromOle(RGB(0, 204, 104))
        ACAD_Color(113) = ColorTranslator.FromOle(RGB(104, 204, 152))
        ACAD_Color(114) = ColorTranslator.FromOle(RGB(0, 152, 80))
        ACAD_Color(115) = ColorTranslator.FromOle(RGB(80, 152, 112))
        ACAD_Color(116) = ColorTranslator.FromOle(RGB(0, 128, 64))
        ACAD_Color(117) = ColorTranslator.FromOle(RGB(64, 128, 96))
        ACAD_Color(118) = ColorTranslator.FromOle(RGB(0, 76, 40))
        ACAD_Color(119) = ColorTranslator.FromOle(RGB(40, 76, 56))
        ACAD_Color(120) = ColorTranslator.FromOle(RGB(0, 255, 192))
        ACAD_Color(121) = ColorTranslator.FromOle(RGB(128, 255, 224))
        ACAD_Color(122) = ColorTranslator.FromOle(RGB(0, 204, 152))
        ACAD_Color(123) = ColorTranslator.FromOle(RGB(104, 204, 176))
        ACAD_Color(124) = ColorTranslator.FromOle(RGB(0, 152, 112))
        ACAD_Color(125) = ColorTranslator.FromOle(RGB(80, 152, 136))
        ACAD_Color(126) = ColorTranslator.FromOle(RGB(0, 128, 96))
        ACAD_Color(127) = ColorTranslator.FromOle(RGB(64, 128, 112))
        ACAD_Color(128) = ColorTranslator.FromOle(RGB(0, 76, 56))
        ACAD_Color(129) = ColorTranslator.FromOle(RGB(40, 76, 64))
        ACAD_Color(130) = ColorTranslator.FromOle(RGB(0, 255, 255))
        ACAD_Color(131) = ColorTranslator.FromOle(RGB(128, 255, 255))
        ACAD_Color(132) = ColorTranslator.FromOle(RGB(0, 204, 208))
        ACAD_Color(133) = ColorTranslator.FromOle(RGB(104, 204, 208))
        ACAD_Color(134) = ColorTranslator.FromOle(RGB(0, 152, 152))
        ACAD_Color(135) = ColorTranslator.FromOle(RGB(80, 152, 152))
        ACAD_Color(136) = ColorTranslator.FromOle(RGB(0, 128, 128))
        ACAD_Color(137) = ColorTranslator.FromOle(RGB(64, 128, 128))
        ACAD_Color(138) = ColorTranslator.FromOle(RGB(0, 76, 80))
        ACAD_Color(139) = ColorTranslator.FromOle(RGB(40, 76, 80))
        ACAD_Color(140) = ColorTranslator.FromOle(RGB(0, 192, 255))
        ACAD_Color(141) = ColorTranslator.FromOle(RGB(128, 224, 255))
        ACAD_Color(142) = ColorTranslator.FromOle(RGB(0, 152, 208))
        ACAD_Color(143) = ColorTranslator.FromOle(RGB(104, 180, 208))
        ACAD_Color(144) = ColorTranslator.FromOle(RGB(0, 116, 152))
        ACAD_Color(145) = ColorTranslator.FromOle(RGB(80, 132, 152))
        ACAD_Color(146) = ColorTranslator.FromOle(RGB(0, 96, 128))
        ACAD_Color(147) = ColorTranslator.FromOle(RGB(64, 112, 128))
        ACAD_Color(148) = ColorTranslator.FromOle(RGB(0, 56, 80))
        ACAD_Color(149) = ColorTranslator.FromOle(RGB(40, 68, 80))
        ACAD_Color(150) = ColorTranslator.FromOle(RGB(0, 128, 255))
        ACAD_Color(151) = ColorTranslator.FromOle(RGB(128, 192, 255))
        ACAD_Color(152) = ColorTranslator.FromOle(RGB(0, 104, 208))
        ACAD_Color(153) = ColorTranslator.FromOle(RGB(104, 152, 208))
        ACAD_Color(154) = ColorTranslator.FromOle(RGB(0, 76, 152))
        ACAD_Color(155) = ColorTranslator.FromOle(RGB(80, 116, 152))
        ACAD_Color(156) = ColorTranslator.FromOle(RGB(0, 64, 128))
        ACAD_Color(157) = ColorTranslator.FromOle(RGB(64, 96, 128))
        ' Slots 157 and 158 hold the same color; since the lookup stops at the first match, that
        ' color always comes back as "157".
        ACAD_Color(158) = ColorTranslator.FromOle(RGB(64, 96, 128))
        ACAD_Color(159) = ColorTranslator.FromOle(RGB(40, 56, 80))
        ACAD_Color(160) = ColorTranslator.FromOle(RGB(0, 64, 255))
        ACAD_Color(161) = ColorTranslator.FromOle(RGB(128, 160, 255))
        ACAD_Color(162) = ColorTranslator.FromOle(RGB(0, 52, 208))
        ACAD_Color(163) = ColorTranslator.FromOle(RGB(104, 128, 208))
        ACAD_Color(164) = ColorTranslator.FromOle(RGB(0, 40, 152))
        ACAD_Color(165) = ColorTranslator.FromOle(RGB(80, 96, 152))
        ACAD_Color(166) = ColorTranslator.FromOle(RGB(0, 32, 128))
        ACAD_Color(167) = ColorTranslator.FromOle(RGB(64, 80, 128))
        ACAD_Color(168) = ColorTranslator.FromOle(RGB(0, 20, 80))
        ACAD_Color(169) = ColorTranslator.FromOle(RGB(40, 48, 80))
        ACAD_Color(170) = ColorTranslator.FromOle(RGB(0, 0, 255))
        ACAD_Color(171) = ColorTranslator.FromOle(RGB(128, 128, 255))
        ACAD_Color(172) = ColorTranslator.FromOle(RGB(0, 0, 208))
        ACAD_Color(173) = ColorTranslator.FromOle(RGB(104, 104, 208))
        ACAD_Color(174) = ColorTranslator.FromOle(RGB(0, 0, 152))
        ACAD_Color(175) = ColorTranslator.FromOle(RGB(80, 76, 152))
        ACAD_Color(176) = ColorTranslator.FromOle(RGB(0, 0, 128))
        ACAD_Color(177) = ColorTranslator.FromOle(RGB(64, 64, 128))
        ACAD_Color(178) = ColorTranslator.FromOle(RGB(0, 0, 80))
        ACAD_Color(179) = ColorTranslator.FromOle(RGB(40, 40, 80))
        ACAD_Color(180) = ColorTranslator.FromOle(RGB(64, 0, 255))
        ACAD_Color(181) = ColorTranslator.FromOle(RGB(160, 128, 255))
        ACAD_Color(182) = ColorTranslator.FromOle(RGB(48, 0, 208))
        ACAD_Color(183) = ColorTranslator.FromOle(RGB(128, 104, 208))
        ACAD_Color(184) = ColorTranslator.FromOle(RGB(40, 0, 152))
        ACAD_Color(185) = ColorTranslator.FromOle(RGB(96, 76, 152))
        ACAD_Color(186) = ColorTranslator.FromOle(RGB(32, 0, 128))
        ACAD_Color(187) = ColorTranslator.FromOle(RGB(80, 64, 128))
        ACAD_Color(188) = ColorTranslator.FromOle(RGB(16, 0, 80))
        ACAD_Color(189) = ColorTranslator.FromOle(RGB(48, 40, 80))
        ACAD_Color(190) = ColorTranslator.FromOle(RGB(128, 0, 255))
        ACAD_Color(191) = ColorTranslator.FromOle(RGB(192, 128, 225))
        ACAD_Color(192) = ColorTranslator.FromOle(RGB(104, 0, 208))
        ACAD_Color(193) = ColorTranslator.FromOle(RGB(152, 104, 208))
        ACAD_Color(194) = ColorTranslator.FromOle(RGB(80, 0, 152))
        ACAD_Color(195) = ColorTranslator.FromOle(RGB(112, 76, 152))
        ACAD_Color(196) = ColorTranslator.FromOle(RGB(64, 0, 128))
        ACAD_Color(197) = ColorTranslator.FromOle(RGB(96, 64, 128))
        ACAD_Color(198) = ColorTranslator.FromOle(RGB(40, 0, 80))
        ACAD_Color(199) = ColorTranslator.FromOle(RGB(56, 40, 80))
        ACAD_Color(200) = ColorTranslator.FromOle(RGB(192, 0, 255))
        ACAD_Color(201) = ColorTranslator.FromOle(RGB(224, 128, 255))
        ACAD_Color(202) = ColorTranslator.FromOle(RGB(152, 0, 208))
        ACAD_Color(203) = ColorTranslator.FromOle(RGB(176, 104, 208))
        ACAD_Color(204) = ColorTranslator.FromOle(RGB(112, 0, 152))
        ACAD_Color(205) = ColorTranslator.FromOle(RGB(136, 76, 152))
        ACAD_Color(206) = ColorTranslator.FromOle(RGB(96, 0, 128))
        ACAD_Color(207) = ColorTranslator.FromOle(RGB(112, 64, 128))
        ACAD_Color(208) = ColorTranslator.FromOle(RGB(56, 0, 80))
        ACAD_Color(209) = ColorTranslator.FromOle(RGB(64, 40, 80))
        ACAD_Color(210) = ColorTranslator.FromOle(RGB(255, 0, 255))
        ACAD_Color(211) = ColorTranslator.FromOle(RGB(255, 128, 255))
        ACAD_Color(212) = ColorTranslator.FromOle(RGB(208, 0, 208))
        ACAD_Color(213) = ColorTranslator.FromOle(RGB(208, 104, 208))
        ACAD_Color(214) = ColorTranslator.FromOle(RGB(152, 0, 152))
        ACAD_Color(215) = ColorTranslator.FromOle(RGB(152, 76, 152))
        ACAD_Color(216) = ColorTranslator.FromOle(RGB(128, 0, 128))
        ACAD_Color(217) = ColorTranslator.FromOle(RGB(128, 64, 128))
        ACAD_Color(218) = ColorTranslator.FromOle(RGB(80, 0, 80))
        ACAD_Color(219) = ColorTranslator.FromOle(RGB(80, 40, 80))
        ACAD_Color(220) = ColorTranslator.FromOle(RGB(255, 0, 192))
        ACAD_Color(221) = ColorTranslator.FromOle(RGB(255, 128, 224))
        ACAD_Color(222) = ColorTranslator.FromOle(RGB(208, 0, 152))
        ACAD_Color(223) = ColorTranslator.FromOle(RGB(208, 104, 176))
        ACAD_Color(224) = ColorTranslator.FromOle(RGB(152, 0, 112))
        ACAD_Color(225) = ColorTranslator.FromOle(RGB(152, 76, 136))
        ACAD_Color(226) = ColorTranslator.FromOle(RGB(128, 0, 96))
        ACAD_Color(227) = ColorTranslator.FromOle(RGB(128, 64, 112))
        ACAD_Color(228) = ColorTranslator.FromOle(RGB(80, 0, 56))
        ACAD_Color(229) = ColorTranslator.FromOle(RGB(80, 40, 64))
        ACAD_Color(230) = ColorTranslator.FromOle(RGB(255, 0, 128))
        ACAD_Color(231) = ColorTranslator.FromOle(RGB(255, 128, 192))
        ACAD_Color(232) = ColorTranslator.FromOle(RGB(208, 0, 104))
        ACAD_Color(233) = ColorTranslator.FromOle(RGB(208, 104, 152))
        ACAD_Color(234) = ColorTranslator.FromOle(RGB(152, 0, 80))
        ACAD_Color(235) = ColorTranslator.FromOle(RGB(152, 76, 112))
        ACAD_Color(236) = ColorTranslator.FromOle(RGB(128, 0, 64))
        ACAD_Color(237) = ColorTranslator.FromOle(RGB(128, 64, 96))
        ACAD_Color(238) = ColorTranslator.FromOle(RGB(80, 0, 40))
        ACAD_Color(239) = ColorTranslator.FromOle(RGB(80, 40, 56))
        ACAD_Color(240) = ColorTranslator.FromOle(RGB(255, 0, 64))
        ACAD_Color(241) = ColorTranslator.FromOle(RGB(255, 128, 160))
        ACAD_Color(242) = ColorTranslator.FromOle(RGB(208, 0, 48))
        ACAD_Color(243) = ColorTranslator.FromOle(RGB(208, 104, 128))
        ACAD_Color(244) = ColorTranslator.FromOle(RGB(152, 0, 40))
        ' Slot 245 holds a light gray, the same value as tileColorWhiteboard, so that tile color
        ' looks up as "245".
        ACAD_Color(245) = ColorTranslator.FromOle(RGB(245, 245, 245))
        ACAD_Color(246) = ColorTranslator.FromOle(RGB(128, 0, 32))
        ACAD_Color(247) = ColorTranslator.FromOle(RGB(128, 64, 80))
        ACAD_Color(248) = ColorTranslator.FromOle(RGB(80, 0, 16))
        ACAD_Color(249) = ColorTranslator.FromOle(RGB(80, 40, 48))
        ' Slots 250 to 255 are grays and white. 250 equals tileColorNone, 253 tileColorOpen, 254
        ' tileColorSteel and colorSteel, and 255 ACAD_Color_White.
        ACAD_Color(250) = ColorTranslator.FromOle(RGB(48, 52, 48))
        ACAD_Color(251) = ColorTranslator.FromOle(RGB(88, 92, 88))
        ACAD_Color(252) = ColorTranslator.FromOle(RGB(136, 132, 136))
        ACAD_Color(253) = ColorTranslator.FromOle(RGB(248, 248, 255))
        ACAD_Color(254) = ColorTranslator.FromOle(RGB(216, 216, 216))
        ACAD_Color(255) = ColorTranslator.FromOle(RGB(255, 255, 255))
    End Sub

    ''' <summary>
    ''' Returns the table index of a color as a zero-padded three-digit string, or "999" when no
    ''' slot in 8 to 255 matches. The table must already be filled by SetACADColors for the scan to
    ''' compare against these values.
    ''' </summary>
    Function FindACAD_Color(ByVal ColorToCheck As Color) As String
        Dim CNum As Short
        ' Scans upward, so a color stored in several slots resolves to the lowest one; RGB(255, 0,
        ' 0) sits in slot 10 and returns "010".
        For CNum = 8 To 255
            ' Colors are compared by their ToString text, not by value. A named Color such as
            ' Color.Red, whose text is its name, matches only an entry whose text is also that
            ' name, not one that merely has the same A, R, G and B.
            If ColorToCheck.ToString = ACAD_Color(CNum).ToString Then
                ' Pads to three digits: slot 8 gives "008", slot 36 gives "036", slot 157 gives
                ' "157". The loop starts at 8, so only 8 and 9 reach this first branch.
                If CNum >= 0 And CNum <= 9 Then
                    FindACAD_Color = "00" & CStr(CNum)
                    Exit Function
                ElseIf CNum >= 10 And CNum <= 99 Then
                    FindACAD_Color = "0" & CStr(CNum)
                    Exit Function
                ElseIf CNum > 99 Then
                    FindACAD_Color = CStr(CNum)
                    Exit Function
                End If
            End If
        Next
        ' Reached only when no slot matched; callers get "999" rather than an empty result.
        FindACAD_Color = "999"
    End Function
    ''' <summary>
    ''' colorArray holds OLE color integers and colorTextArray their labels, both separated by
    ''' single spaces. Label N pairs with color N, so labels cannot contain spaces.
    ''' </summary>
    Sub LoadColorPicker(ByVal loadColor As Color, ByVal colorArray As String, ByVal colorTextArray As String)
        Dim Colors() As String, ColorText() As String
        Dim i As Integer, Low_Array As Integer, High_Array As Integer
        ' Token i (from 0) fills palette slot i + 1. More than ten color tokens would index past
        ' slot 10 and throw. A label list shorter than the color list fails at ColorText(i). A
        ' token CInt cannot read as a number throws before the dialog opens.
        Colors = Split(colorArray, " ")
        ColorText = Split(colorTextArray, " ")
        Low_Array = Colors.GetLowerBound(0)
        High_Array = Colors.GetUpperBound(0)

        ' Stored through the property so ColorToLoad keeps the starting color after this call
        ' returns.
        ColorToLoad = loadColor
              
        ColorPicker.SetControlArray()
        ' The current-color label starts as loadColor, and ColorToChangeTo reads this same label
        ' back. If the dialog leaves it alone, ColorToChangeTo returns loadColor.
        ColorPicker.lblCurrentColor.BackColor = ColorToLoad
        ' Each slot is written both to the palette arrays and to the matching txtColor entry, so
        ' the dialog opens showing the parsed colors with their labels as text.
        For i = Low_Array To High_Array
            ColorPal_Color(i + 1) = ColorTranslator.FromOle(CInt(Colors(i)))
            ColorPal_Label(i + 1) = ColorText(i)
            txtColor(i + 1).BackColor = ColorTranslator.FromOle(CInt(Colors(i)))
            txtColor(i + 1).Text = ColorText(i)
        Next i
        ' ShowDialog blocks until the form closes, so the check below and any later property reads
        ' see the finished dialog.
        ColorPicker.ShowDialog()


        ' Only a confirmed dialog copies all ten txtColor entries back into the palette; otherwise
        ' the arrays keep the values parsed above. Slots beyond the parsed token count are copied
        ' too, from whatever txtColor holds.
        If ColorPicker.ColorOk = True Then
            For i = 1 To 10
                ColorPal_Color(i) = txtColor(i).BackColor
                ColorPal_Label(i) = txtColor(i).Text
            Next
        End If
    End Sub

    ''' <summary>
    ''' Plain get and set over Color_Load; LoadColorPicker writes it, and it does not change when
    ''' the dialog picks a new color.
    ''' </summary>
    Public Property ColorToLoad() As Color
        Get
            Return Color_Load
        End Get
        Set(ByVal varColor_Load As Color)
            Color_Load = varColor_Load
        End Set
    End Property
    ''' <summary>
    ''' Reads the picker's current-color label, so it is meaningful only after LoadColorPicker has
    ''' run. It reflects the most recent dialog, whether or not that dialog was confirmed.
    ''' </summary>
    ReadOnly Property ColorToChangeTo() As Color
        Get
            Return ColorPicker.lblCurrentColor.BackColor
        End Get
    End Property
    ''' <summary>
    ''' Forwards the form's ColorOk flag from the most recent dialog; callers check it before
    ''' applying ColorToChangeTo, the same flag LoadColorPicker uses to decide whether to copy the
    ''' palette back.
    ''' </summary>
    Function OkToChangeColor() As Boolean
        Return ColorPicker.ColorOk
    End Function
    ''' <summary>
    ''' Returns the PreColor value held by the same reused form, so like the other result members it
    ''' describes the latest dialog shown by LoadColorPicker.
    ''' </summary>
    ReadOnly Property PreviouseColor() As Color
        Get
            Return ColorPicker.PreColor
        End Get
    End Property
End Class
