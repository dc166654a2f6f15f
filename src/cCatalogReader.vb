' Calls an external catalog reader library with a manufacturer, a part and temp file names, then
' parses tagged lines from the first temp file into Shared fields and per-group option arrays. A
' caller gets file paths from TmpFile and calls GetCatalogReader. It then sizes the arrays with
' OptionCount and GTableCount on the same file and finally calls ReadCatalogTempFile, which fills
' the fields and deletes both files. All results are Shared, so the class holds one catalog read
' at a time, and each read overwrites the last.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text

Public Class cCatalogReader
    ''' <summary>
    ''' Passed as nPID on every library call made from this class.
    ''' </summary>
    Private Const pID = 301
    'object properties
    Public Shared PN As String = ""
    Public Shared PD As String = ""
    Public Shared PL As String = ""
    Public Shared WT As String = ""
    Public Shared PZ As String = ""
    Public Shared IM As String = ""
    Public Shared CG As String = ""
    Public Shared VO As String = ""
    
    ''' <summary>
    ''' ON_G_Counter(g) holds the count of PO= lines in group g. The 2-D arrays are indexed (group,
    ''' option), with groups and options numbered from 1. Row or column 0 only receives OG/ON/OD/OL
    ''' lines that come before the first PO= of a group.
    ''' </summary>
    Public Shared ON_G_Counter() As Integer
    Public Shared ONs(,) As String
    Public Shared ODs(,) As String
    Public Shared OGs(,) As String
    Public Shared OLs(,) As String
    Public Shared POs(,) As String

    ''' <summary>
    ''' Uses file number 1, closing it first in case it is still open. The file is overwritten with
    ''' sON followed by extra line breaks.
    ''' </summary>
    Public Shared Sub WriteOptionToTempFile(sON As String, sTempY As String)
        FileClose(1)
        FileOpen(1, sTempY, OpenMode.Output)
        PrintLine(1, sON & vbCrLf & vbCr & vbCrLf)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Always calls the 32-bit library, whatever the OS; isProjectSpec has no effect here.
    ''' </summary>
    Public Shared Sub GetCatalogReaderStringBuilder(ByVal Pm As System.Text.StringBuilder, ByVal Pp As System.Text.StringBuilder, ByVal sTempFileNameX As System.Text.StringBuilder, _
    ByVal sTempFileNameY As System.Text.StringBuilder, Optional isProjectSpec As Boolean = False)
        cCatalogreaderdll32.CatReaderStringBuilder(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
        ' Lets the form handle pending messages after the blocking library call returns.
        Application.DoEvents()
    End Sub


    Public Shared Sub GetCatalogReader(ByVal Pm As String, ByVal Pp As String, ByVal sTempFileNameX As String, _
    ByVal sTempFileNameY As String, Optional isProjectSpec As Boolean = False)
        Dim chCallSelectMfg As System.Text.StringBuilder = New StringBuilder()
        Dim chCallSelectPartNum As System.Text.StringBuilder = New StringBuilder()
        ' On 64-bit Windows the 64-bit library is used unless isProjectSpec forces the 32-bit one.
        ' The two StringBuilders go only to the 64-bit call, and their contents are not read
        ' afterward.
        If cWindows.Is64BitOperatingSystem Then
            If isProjectSpec Then
                cCatalogreaderdll32.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
            Else
                cCatalogreaderdll64.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, pID, chCallSelectMfg, chCallSelectPartNum)
            End If
        Else
            cCatalogreaderdll32.CatReader(Pm, Pp, sTempFileNameX, sTempFileNameY, pID)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Picks the library the same way as GetCatalogReader, with isProjectSpc forcing the 32-bit
    ''' library.
    ''' </summary>
    Public Shared Sub GetPriceInformation(ByVal pN As String, ByVal catalogCode As String, ByVal optionsPassed As String, ByVal tempFileName As String, Optional isProjectSpc As Boolean = False)
        If cWindows.Is64BitOperatingSystem Then
            If isProjectSpc Then
                cCatalogreaderdll32.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
            Else
                cCatalogreaderdll64.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
            End If
        Else
            cCatalogreaderdll32.PriceInfo(pN, catalogCode, optionsPassed, tempFileName, pID)
        End If
    End Sub
    
    ''' <summary>
    ''' GetTempFileName already creates an empty file, and FileMode.Create truncates it again, so
    ''' the returned path names an existing zero-length file.
    ''' </summary>
    Public Shared Function TmpFile() As String
        Dim fs As FileStream
        Dim tmpFileNam As String
        tmpFileNam = System.IO.Path.GetTempFileName()
        fs = New FileStream(tmpFileNam, FileMode.Create)
        fs.Close()
        TmpFile = tmpFileNam
    End Function
    ''' <summary>
    ''' A line shorter than 3 characters holds no tag and is not counted.
    ''' </summary>
    Public Shared Function OptionCount(ByVal sTempfilenameX As String) As Integer
        Dim tL As String
        Dim tT As String
        Dim tReader As System.IO.StreamReader
        tReader = New System.IO.StreamReader(sTempfilenameX)
        Do While tReader.Peek <> -1
            tL = tReader.ReadLine
            ' The count must match the PO= lines ReadCatalogTempFile stores, because it becomes
            ' the option bound of the arrays.
            tT = Trim(UCase(Left(tL, 3)))
            Select Case tT
                Case "PO="
                    OptionCount = OptionCount + 1
            End Select
        Loop
        tReader.Close()
    End Function
    ''' <summary>
    ''' Counts group headers G0= through G9=. Each line is tried against all ten digits, and at most
    ''' one can match, so a header adds exactly 1. Because only three characters are compared, a
    ''' header such as G10= is not counted.
    ''' </summary>
    Public Shared Function GTableCount(ByVal sTempfilenameX As String) As Integer
        Dim tT As String
        Dim i As Integer
        Dim tL As String
        Dim tReader As System.IO.StreamReader
        tReader = New System.IO.StreamReader(sTempfilenameX)
        Do While tReader.Peek <> -1
            tL = tReader.ReadLine
            tT = Trim(UCase(Left(tL, 3)))
            For i = 0 To 9
                Select Case tT
                    Case "G" & i & "="
                        GTableCount = GTableCount + 1
                End Select
            Next
        Loop
        tReader.Close()
    End Function
    Public Shared Sub ReadCatalogTempFile(ByVal Index As Integer, ByVal sTempfilenameX As String, ByVal sTempFileNameY As String, ByVal ON_Cnt As Integer, ByVal G_Cnt As Integer)
        ' Options with no group headers still go into group 1, so at least one group row is
        ' allocated.
        If ON_Cnt > 0 And G_Cnt <= 0 Then
            G_Cnt = 1
        End If
        Dim x As Integer
        Dim y As Integer
        Dim tL As String
        Dim tT As String
        Dim tReader As System.IO.StreamReader
        tReader = New System.IO.StreamReader(sTempfilenameX)
        ' Bounds G_Cnt and ON_Cnt give indices 0..G_Cnt and 0..ON_Cnt, enough for 1-based numbers.
        ' ON_Cnt is the total PO= count across all groups, so any one group's options fit in a
        ' row.
        ReDim ONs(G_Cnt, ON_Cnt)
        ReDim ODs(G_Cnt, ON_Cnt)
        ReDim OGs(G_Cnt, ON_Cnt)
        ReDim OLs(G_Cnt, ON_Cnt)
        ReDim POs(G_Cnt, ON_Cnt)
        ReDim Preserve ON_G_Counter(G_Cnt)
        Dim i As Integer
        Try
            Do While tReader.Peek <> -1
                tL = tReader.ReadLine
                ' Substring(3) throws on a line shorter than 3 characters, unlike Left in the
                ' counting functions. The Catch then shows the message and parsing stops, but
                ' Finally still closes and deletes both files.
                tT = Trim(tL.Substring(3))
                tL = Trim(UCase(tL.Substring(0, 3)))
                Select Case tL
                    Case "PN="
                        PN = tT
                    Case "PD="
                        PD = tT
                    Case "PL="
                        PL = tT
                    Case "WT="
                        WT = tT
                    Case "PZ="
                        PZ = tT
                    Case "IM="
                        IM = tT
                    Case "CG="
                        CG = tT
                    Case "VO="
                        VO = tT
                    ' The case value is built from the current i, so only the next expected header
                    ' matches. With i = 0 only G0= is accepted, giving group x = 1; after that
                    ' only G1= matches, giving x = 2. Each header resets the option number to 0.
                    Case "G" & i & "="
                        i = i + 1
                        x = i
                        y = 0
                    Case "PO="
                        ' y is the 1-based option number within the current group. A PO= before
                        ' any header opens group 1 by itself. OG, ON, OD and OL lines attach to
                        ' the latest PO= at (x, y).
                        y = y + 1
                        If x = 0 Then
                            i = i + 1
                            x = i
                        End If
                        ON_G_Counter(x) = y
                        POs(x, y) = tT
                    Case "OG="
                        OGs(x, y) = tT
                    Case "ON="
                        ONs(x, y) = tT
                    Case "OD="
                        ODs(x, y) = tT
                    Case "OL="
                        OLs(x, y) = tT
                End Select
            Loop
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Reading Catalog")
        Finally
            tReader.Close()
            ' Both files are deleted even when parsing fails, so callers must not read them after
            ' this call.
            System.IO.File.Delete(sTempfilenameX)
            System.IO.File.Delete(sTempFileNameY)
        End Try

    End Sub

End Class
