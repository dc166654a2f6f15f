' Declares the entry points of the 32-bit CatalogReaderDll.dll and wraps them, so callers pass
' only the part, file and ID arguments. Each wrapper fills the remaining native parameters with
' empty strings and fixed flags. CatalogReader and CatalogReaderStringBuilder bind the same native
' export, CatalogReader: one marshals .NET Strings, the other StringBuilders.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Public Class cCatalogreaderdll32

    ''' <summary>
    ''' No CharSet is given, so strings use the DllImport default, ANSI.
    ''' </summary>
    <DllImport("CatalogReaderDll.dll", EntryPoint:="CatalogReader")> Public Shared Function CatalogReader(ByVal pM As String, ByVal pP As String, ByVal pT1 As String, ByVal pT2 As String, ByVal pT3 As String, ByVal pT4 As String, ByVal pT5 As String, ByVal pZ As String, ByVal pX As String, ByVal pY As String, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As String, ByVal nPID As Integer, ByVal bPO As Boolean, ByVal chCallSeelctMfg As String, ByVal chCallSelectPartNum As String) As Integer
    End Function

    ''' <summary>
    ''' StringBuilders marshal as writable buffers, so the native code may write back into any
    ''' argument of this form.
    ''' </summary>
    <DllImport("CatalogReaderDll.dll", EntryPoint:="CatalogReader")> Public Shared Function CatalogReaderStringBuilder(ByVal pM As System.Text.StringBuilder, ByVal pP As System.Text.StringBuilder, ByVal pT1 As System.Text.StringBuilder, ByVal pT2 As System.Text.StringBuilder, ByVal pT3 As System.Text.StringBuilder, ByVal pT4 As System.Text.StringBuilder, ByVal pT5 As System.Text.StringBuilder, ByVal pZ As System.Text.StringBuilder, ByVal pX As System.Text.StringBuilder, ByVal pY As System.Text.StringBuilder, ByVal bF As Boolean, ByVal bS As Boolean, ByVal pI As System.Text.StringBuilder, ByVal nPID As Integer, ByVal bPO As Boolean, ByVal chCallSeelctMfg As System.Text.StringBuilder, ByVal chCallSelectPartNum As System.Text.StringBuilder) As Integer
    End Function

    <DllImport("CatalogReaderDll.dll", EntryPoint:="PriceInformation", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)> Private Shared Function PriceInformation(ByVal chPN As String, ByVal chMFC As String, ByVal chPZ As String, ByVal chON As String, ByVal chOD As String, ByVal chPL As String, ByVal chPD As String, ByVal lpsTempFile As String, ByVal bUpdatePD As Boolean, ByVal nPID As Integer) As Integer
    End Function

    Public Shared Function CatReaderStringBuilder(ByVal Pm As System.Text.StringBuilder, ByVal pP As System.Text.StringBuilder, ByVal pX As System.Text.StringBuilder, ByVal pY As System.Text.StringBuilder, ByVal pID As Integer) As Integer
        ' Fixed arguments: pT1 to pT5, pZ and pI are empty, bF and bS are False, and bPO is True.
        ' Only Pm, pP, the two file buffers and pID come from the caller.
        CatReaderStringBuilder = CatalogReaderStringBuilder(Pm, pP, New System.Text.StringBuilder(""), New System.Text.StringBuilder(""), New System.Text.StringBuilder(""), New System.Text.StringBuilder(""), New System.Text.StringBuilder(""), New System.Text.StringBuilder(""), pX, pY, False, False, New System.Text.StringBuilder(""), pID, True, New System.Text.StringBuilder(""), New System.Text.StringBuilder(""))
    End Function


    Public Shared Function CatReader(ByVal Pm As String, ByVal pP As String, ByVal pX As String, ByVal pY As String, ByVal pID As Integer) As Integer
        ' Same fixed arguments as CatReaderStringBuilder, passed as plain strings; the native
        ' return value is handed back unchanged.
        CatReader = CatalogReader(Pm, pP, "", "", "", "", "", "", pX, pY, False, False, "", pID, True, "", "")
    End Function

    Public Shared Function PriceInfo(ByVal pN As String, ByVal catalogCode As String, ByVal optionsPassed As String, ByVal tempFileName As String, ByVal pID As Integer) As Integer
        ' chPZ is always "1", chOD, chPL and chPD are empty, and bUpdatePD is True.
        PriceInfo = PriceInformation(pN, catalogCode, "1", optionsPassed, "", "", "", tempFileName, True, pID)
    End Function

End Class
