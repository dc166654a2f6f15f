Option Strict On
Option Explicit On

''' <summary>
''' Holds the price line that cPriceLine.getPL builds from the price information file.
''' </summary>
Public Class cPriceLineInfoStructure
    Public Structure PriceLine
        Public PD As String
        Public PL As String
        ''' <summary>
        ''' Option names, descriptions, groups and levels, matched by index.
        ''' </summary>
        Public ONs() As String
        Public ODs() As String
        Public OGs() As String
        Public OLs() As String
        Public ON_Count As Integer
    End Structure
End Class
