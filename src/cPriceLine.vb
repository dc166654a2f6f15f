' Gathers price-line details for a product into a shared temporary file and turns that file's
' tagged lines into a PriceLine value. PriceLineInfo must run first: it empties the file and
' passes its path to GetPriceInformation, and getPL then reads the file back. Every call uses one
' temp path, so a later PriceLineInfo call discards the earlier data. NewOLString and OLArray
' break an option-level string into number segments.
Option Strict On
Option Explicit On

Imports SelreBex.cCatalogReader
Imports SelreBex.cPriceLineInfoStructure

Public Class cPriceLine
    ''' <summary>
    ''' GetTempFileName creates this empty file once, when the class is first used, and every later
    ''' call reuses the same path.
    ''' </summary>
    Private Shared sTempFileNamePL As String = System.IO.Path.GetTempFileName
    ''' <summary>
    ''' NewOLString sets this to one less than the number of characters it replaced.
    ''' </summary>
    Private Shared count As Integer = -1

    Shared Sub PriceLineInfo(ByVal pP As String, ByVal pM As String, ByVal sONs As String, IsProjectSpec As Boolean)
        ' Clear file to hang on to the full price line info
        Dim f As IO.FileStream = New IO.FileStream(sTempFileNamePL, IO.FileMode.Create)
        f.Close()
        ' Spaces in the option string become non-breaking spaces (char 160) before it is passed
        ' on.
        sONs = sONs.Replace(" ", Convert.ToChar(160).ToString)
        GetPriceInformation(pP, pM, sONs, sTempFileNamePL, IsProjectSpec)
    End Sub

    ''' <summary>
    ''' The ByRef count parameter hides the shared field of the same name. Example: "A,B??C" gives
    ''' position 4, and Remove(3) leaves "A,B" and lowers count by one. A "??" at position 1, or no
    ''' "??" (position 0), leaves both unchanged.
    ''' </summary>
    Shared Sub OptionsPassIntoPriceLineInfo(ByRef optionsPassedIntoPriceLine As String, ByRef count As Integer)
        Dim position As Integer

        'below is the situation when there is a ?? in the optionsPassedInto
        ' and we want only the options to the left of the ?? to be looked at
        position = InStr(optionsPassedIntoPriceLine, "??")
        If position > 1 Then
            optionsPassedIntoPriceLine = optionsPassedIntoPriceLine.Remove(position - 1)
            count = count - 1
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first line tagged ON=. An empty file, or one with no ON= line, gives
    ''' False.
    ''' </summary>
    Private Shared Function OptionsSavedInFile() As Boolean
        Dim sr As New System.IO.StreamReader(sTempFileNamePL)
        Do While sr.Peek <> -1
            Dim TextLine As String
            Dim pre As String    ' Tag string

            ' read the gathered price information and look for the options
            TextLine = sr.ReadLine()
            ' A line shorter than three characters holds no tag.
            pre = Trim(UCase(Left(TextLine, 3)))
            If pre = "ON=" Then
                OptionsSavedInFile = True
                Exit Do
            Else
                OptionsSavedInFile = False
            End If
        Loop
        sr.Close()
    End Function

    Shared Function getPL() As PriceLine
        Dim pre As String    ' Tag string
        Dim sText As String
        Dim Pd As String = ""
        Dim PLtemp As String = ""
        Dim OLtemp As String = ""
        Dim ONtemp As String = ""
        Dim ODtemp As String = ""
        Dim OGtemp As String = ""
        Dim ONSeps() As Char 'array used for breaking up the ON string
        Dim TextLine As String
        Dim Sep_Char As String = Char.ConvertFromUtf32(&HFFFD) ' = character that can't be typed in
        Dim OD_Sep_Char As String = Char.ConvertFromUtf32(2)
        Dim sr As New System.IO.StreamReader(sTempFileNamePL)
        Dim noOptions As Boolean = False
        ' Without an ON= line the file is not parsed, and empty fields are returned below.
        Try
            If OptionsSavedInFile() Then
                Do While sr.Peek <> -1
                    ' read the gathered price information and create a price line
                    TextLine = sr.ReadLine()
                    ' A line shorter than three characters makes Substring throw; the handler
                    ' shows a message and the fields read so far are still used. If a tag repeats,
                    ' its last line wins.
                    sText = Trim(TextLine.Substring(3))
                    pre = Trim(UCase(TextLine.Substring(0, 3)))
                    Select Case pre
                        Case "PD="
                            Pd = sText
                        Case "PL="
                            PLtemp = sText
                        Case "ON="
                            ' ON, OG and OL lists are separated by U+FFFD and OD lists by char 2.
                            ' Both separators become "|", so one split array serves all four
                            ' lists.
                            sText = sText.Replace(Sep_Char, "|")
                            ONtemp = sText
                        Case "OD="
                            sText = sText.Replace(OD_Sep_Char, "|")
                            ODtemp = sText
                        Case "OG="
                            sText = sText.Replace(Sep_Char, "|")
                            OGtemp = sText
                        Case "OL="
                            sText = sText.Replace(Sep_Char, "|")
                            OLtemp = sText
                    End Select
                Loop
            Else
                noOptions = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Reading Catalog - PriceLine")
        Finally
            sr.Close()
        End Try

        Dim pl_Info As PriceLine

        ONSeps = New Char(0) {"|"c}

        If noOptions = False Then
            pl_Info.PD = Pd
            pl_Info.PL = PLtemp
            pl_Info.ONs = ONtemp.Split(ONSeps)
            pl_Info.ON_Count = pl_Info.ONs.Length
            pl_Info.ODs = ODtemp.Split(ONSeps)
            ' ON_Count fixes the length of the other arrays. Example: ON "A|B|C" with OD "x" gives
            ' three ODs, and the two added slots are Nothing. A longer OD list is cut to three.
            If pl_Info.ODs.Length <> pl_Info.ON_Count Then ReDim Preserve pl_Info.ODs(0 To pl_Info.ON_Count - 1)
            pl_Info.OGs = OGtemp.Split(ONSeps)
            If pl_Info.OGs.Length <> pl_Info.ON_Count Then ReDim Preserve pl_Info.OGs(0 To pl_Info.ON_Count - 1)
            pl_Info.OLs = OLtemp.Split(ONSeps)

            If pl_Info.OLs.Length <> pl_Info.ON_Count Then ReDim Preserve pl_Info.OLs(0 To pl_Info.ON_Count - 1)
        Else
            ' Here the arrays are Nothing, so indexing them would throw; ON_Count is 0.
            pl_Info.PD = ""
            pl_Info.PL = ""
            pl_Info.ONs = Nothing
            pl_Info.ODs = Nothing
            pl_Info.ON_Count = 0
            pl_Info.OGs = Nothing
            pl_Info.OLs = Nothing
        End If

        getPL = pl_Info
    End Function

    ''' <summary>
    ''' Example: "1.2,3;" becomes "1.2 3 " and count ends at 1. It starts at -1 and rises once for
    ''' each replaced character.
    ''' </summary>
    Private Shared Function NewOLString(ByVal oldOLString As String) As String
        Dim strTemp As String = Nothing
        Dim letter As String
        Dim tempCheck As String
        count = -1
        'this section keeps the digits and points of the OL string and turns all else into spaces
        For Each letter In oldOLString
            tempCheck = CStr(letter)
            Select Case tempCheck
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "."
                    strTemp = strTemp & CStr(letter)
                Case Else
                    strTemp = strTemp & " "
                    count = count + 1
            End Select
        Next

        NewOLString = strTemp
    End Function

    ''' <summary>
    ''' Each space closes a segment, so text after the last space is dropped and adjacent spaces
    ''' give Nothing entries. Example: "1.2 3 " yields {"1.2","3"}, and input with no space returns
    ''' Nothing.
    ''' </summary>
    Private Shared Function OLArray(ByVal OL As String) As String()
        Dim OL_Level_String As String, OL_Char As String
        Dim Arr_OL() As String = Nothing

        OL_Level_String = Nothing
        Dim i As Integer = -1
        For Each OL_Char In OL
            If OL_Char = " " Then
                i = i + 1
                ReDim Preserve Arr_OL(i)
                Arr_OL(i) = OL_Level_String
                OL_Level_String = Nothing
            Else
                OL_Level_String = OL_Level_String + OL_Char
            End If
        Next
        OLArray = Arr_OL
    End Function

End Class
