' Gathers Windows virtual-key codes and the user32 GetAsyncKeyState declaration, so callers can
' poll whether a key or mouse button is down at the moment of the call, with no keyboard hook or
' form event. A caller passes one of the KEY_ constants as vKey and tests the returned Short: a
' negative value, with the high bit set, means the key is down now. KeyboardBytes offers a
' 256-byte buffer with one byte per virtual-key code. Its array must be sized with Initialize
' before use.
Option Strict Off
Option Explicit On


Public Class cCaptureKey
    
    ''' <summary>
    ''' VBFixedArray(255) only records a fixed size of 256 elements, indices 0 to 255, for
    ''' marshaling and VB file I/O; it does not allocate, so kbByte is Nothing in a new structure.
    ''' </summary>
    Structure KeyboardBytes
        <VBFixedArray(255)> Public kbByte() As Byte

        Public Sub Initialize()
            ' An upper bound of 255 gives 256 elements, so every code up to &HFF can index it,
            ' such as KEY_OEM_CLEAR at &HFE.
            ReDim kbByte(255)
        End Sub
    End Structure
    

    ''' <summary>
    ''' The array inside stays Nothing until kbArray.Initialize() is called on this instance.
    ''' </summary>
    Public kbArray As KeyboardBytes

    ''' <summary>
    ''' Windows reports Alt as MENU; the plain MENU, SHIFT and CONTROL codes match either side,
    ''' while the L and R codes tell left from right.
    ''' </summary>
    Public Const KEY_MENU As Short = &H12
    Public Const KEY_LMENU As Short = &HA4
    Public Const KEY_RMENU As Short = &HA5
    Public Const KEY_SHIFT As Short = &H10
    Public Const KEY_LSHIFT As Short = &HA0
    Public Const KEY_RSHIFT As Short = &HA1
    Public Const KEY_CONTROL As Short = &H11
    Public Const KEY_LCONTROL As Short = &HA2
    Public Const KEY_RCONTROL As Short = &HA3
    ''' <summary>
    ''' Mouse buttons share the virtual-key space, so GetAsyncKeyState polls them with the same
    ''' call.
    ''' </summary>
    Public Const KEY_LBUTTON As Short = &H1
    Public Const KEY_MBUTTON As Short = &H4
    Public Const KEY_RBUTTON As Short = &H2
    ''' <summary>
    ''' The numpad codes run in order from &amp;H60, so NUMPAD0 + n gives digit n; for example
    ''' &amp;H60 + 7 = &amp;H67 is NUMPAD7.
    ''' </summary>
    Public Const KEY_NUMPAD0 As Short = &H60
    Public Const KEY_NUMPAD1 As Short = &H61
    Public Const KEY_NUMPAD2 As Short = &H62
    Public Const KEY_NUMPAD3 As Short = &H63
    Public Const KEY_NUMPAD4 As Short = &H64
    Public Const KEY_NUMPAD5 As Short = &H65
    Public Const KEY_NUMPAD6 As Short = &H66
    Public Const KEY_NUMPAD7 As Short = &H67
    Public Const KEY_NUMPAD8 As Short = &H68
    Public Const KEY_NUMPAD9 As Short = &H69
    ''' <summary>
    ''' F1 to F24 run in order from &amp;H70, so key Fn is &amp;H70 + (n - 1); for example F12 =
    ''' &amp;H70 + 11 = &amp;H7B.
    ''' </summary>
    Public Const KEY_F1 As Short = &H70
    Public Const KEY_F2 As Short = &H71
    Public Const KEY_F3 As Short = &H72
    Public Const KEY_F4 As Short = &H73
    Public Const KEY_F5 As Short = &H74
    Public Const KEY_F6 As Short = &H75
    Public Const KEY_F7 As Short = &H76
    Public Const KEY_F8 As Short = &H77
    Public Const KEY_F9 As Short = &H78
    Public Const KEY_F10 As Short = &H79
    Public Const KEY_F11 As Short = &H7A
    Public Const KEY_F12 As Short = &H7B
    Public Const KEY_F13 As Short = &H7C
    Public Const KEY_F14 As Short = &H7D
    Public Const KEY_F15 As Short = &H7E
    Public Const KEY_F16 As Short = &H7F
    Public Const KEY_F17 As Short = &H80
    Public Const KEY_F18 As Short = &H81
    Public Const KEY_F19 As Short = &H82
    Public Const KEY_F20 As Short = &H83
    Public Const KEY_F21 As Short = &H84
    Public Const KEY_F22 As Short = &H85
    Public Const KEY_F23 As Short = &H86
    Public Const KEY_F24 As Short = &H87
    Public Const KEY_ADD As Short = &H6B
    Public Const KEY_ATTN As Short = &HF6
    Public Const KEY_BACK As Short = &H8
    Public Const KEY_CANCEL As Short = &H3
    Public Const KEY_CAPITAL As Short = &H14
    Public Const KEY_CLEAR As Short = &HC
    Public Const KEY_CRSEL As Short = &HF7
    Public Const KEY_DECIMAL As Short = &H6E
    Public Const KEY_DELETE As Short = &H2E
    Public Const KEY_DIVIDE As Short = &H6F
    Public Const KEY_DOWN As Short = &H28
    Public Const KEY_END As Short = &H23
    Public Const KEY_EREOF As Short = &HF9
    Public Const KEY_ESCAPE As Short = &H1B
    Public Const KEY_EXECUTE As Short = &H2B
    Public Const KEY_EXSEL As Short = &HF8
    Public Const KEY_HELP As Short = &H2F
    Public Const KEY_HOME As Short = &H24
    Public Const KEY_INSERT As Short = &H2D
    Public Const KEY_LEFT As Short = &H25
    Public Const KEY_MULTIPLY As Short = &H6A
    Public Const KEY_NEXT As Short = &H22
    Public Const KEY_NONAME As Short = &HFC
    Public Const KEY_NUMLOCK As Short = &H90
    Public Const KEY_OEM_CLEAR As Short = &HFE
    Public Const KEY_PA1 As Short = &HFD
    Public Const KEY_PAUSE As Short = &H13
    Public Const KEY_PLAY As Short = &HFA
    Public Const KEY_PRINT As Short = &H2A
    Public Const KEY_PRIOR As Short = &H21
    Public Const KEY_PROCESSKEY As Short = &HE5
    Public Const KEY_RETURN As Short = &HD
    Public Const KEY_RIGHT As Short = &H27
    Public Const KEY_SCROLL As Short = &H91
    Public Const KEY_SELECT As Short = &H29
    Public Const KEY_SEPARATOR As Short = &H6C
    Public Const KEY_SNAPSHOT As Short = &H2C
    Public Const KEY_SPACE As Short = &H20
    Public Const KEY_SUBTRACT As Short = &H6D
    Public Const KEY_TAB As Short = &H9
    Public Const KEY_UP As Short = &H26
    Public Const KEY_ZOOM As Short = &HFB
    
    ''' <summary>
    ''' The Short constants widen to Integer for vKey. Treat a result below zero as key down.
    ''' </summary>
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short
End Class
