' Declares the 64-bit CatalogReaderDll64.dll entry points with the same wrapper shape as the
' 32-bit class. The difference is that CatReader takes the two chCallSelect buffers from its
' caller and returns a pointer-sized IntPtr.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Public Class cCatalogreaderdll64

    ''' <summary>
    ''' nPID is a 64-bit Long here, while PriceInformation and the 32-bit declarations use Integer.
    ''' The two trailing StringBuilders are writable buffers the native code may fill.
    ''' </summary>
    Private Declare Ansi Function CatalogReader Lib "CatalogReaderDll64.dll" (ByVal pM As String, ByVal pP As String, ByVal pT1 As String, ByVal pT2 As String, ByVal pT3 As String, ByVal pT4 As String, ByVal pT5 As String, ByVal pZ As String, ByVal pX As String, ByVal pY As String, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As String, ByVal nPID As Long, ByVal bPO As Boolean, ByVal chCallSeelctMfg As System.Text.StringBuilder, ByVal chCallSelectPartNum As System.Text.StringBuilder) As IntPtr
    
    <DllImport("CatalogReaderDll64.dll", EntryPoint:="PriceInformation", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)> Private Shared Function PriceInformation(ByVal chPN As String, ByVal chMFC As String, ByVal chPZ As String, ByVal chON As String, ByVal chOD As String, ByVal chPL As String, ByVal chPD As String, ByVal lpsTempFile As String, ByVal bUpdatePD As Boolean, ByVal nPID As Integer) As Integer
    End Function

    Public Shared Function CatReader(ByVal Pm As String, ByVal pP As String, ByVal pX As String, ByVal pY As String, ByVal pID As Long, ByVal chCallSeelctMfg As System.Text.StringBuilder, ByVal chCallSelectPartNum As System.Text.StringBuilder) As IntPtr
        ' Same fixed arguments as the 32-bit CatReader: empty strings, False for bF and bS, True
        ' for bPO.
        CatReader = CatalogReader(Pm, pP, "", "", "", "", "", "", pX, pY, False, False, "", pID, True, chCallSeelctMfg, chCallSelectPartNum)
    End Function

    Public Shared Function PriceInfo(ByVal pN As String, ByVal catalogCode As String, ByVal optionsPassed As String, ByVal tempFileName As String, ByVal pID As Integer) As Integer
        ' Passes "1" as chPZ and True for bUpdatePD, matching the 32-bit PriceInfo.
        PriceInfo = PriceInformation(pN, catalogCode, "1", optionsPassed, "", "", "", tempFileName, True, pID)
    End Function

End Class
