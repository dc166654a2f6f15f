' Module-level fields give the whole program one shared set of helper objects, colour tables,
' flags and display strings.
Imports System.Windows.Forms

Public Module mDeclare

    Public cmm As New cComm
    Public cClr As New cColorACAD

    ''' <summary>
    ''' New Color(255) makes 256 elements, indexes 0 to 255.
    ''' </summary>
    Public ACAD_Color As Color() = New Color(255) {}
    ''' <summary>
    ''' Eleven slots, 0 to 10, each Nothing until assigned.
    ''' </summary>
    Public txtColor As TextBox() = New TextBox(10) {}

    Public ACAD_Color_Red As Color
    Public ACAD_Color_Yellow As Color
    Public ACAD_Color_Green As Color
    Public ACAD_Color_Cyan As Color
    Public ACAD_Color_Blue As Color
    Public ACAD_Color_Magenta As Color
    Public ACAD_Color_White As Color

    Public DetectExcel As Boolean
    Public DetectWord As Boolean
    Public IconIcon As Icon
    Public BmpBitmap As Bitmap

    ''' <summary>
    ''' False makes frmSplash a timed splash; True makes it a click-to-close about box.
    ''' </summary>
    Public ShowAsAbout As Boolean
    Public INIFileName As String
    Public strVersion As String
    Public strCopyright As String
    Public strTheProjectPath As String
    Public Cancel As Boolean

    Public checkReplaceFile As Boolean
End Module
