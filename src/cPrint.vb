Option Strict Off
Option Explicit On

''' <summary>
''' The panel types chosen in frmPrintSelection. All values live in Shared fields.
''' </summary>
Public Class cPrint
    Public Shared PanelTypeName As String = ""
    ''' <summary>
    ''' Indexed by list position; unticked positions stay Nothing.
    ''' </summary>
    Public Shared SelectedTypes() As String
    Public Shared SelectedListIndex As Integer
    Public Shared TotalPanelType As Integer
    Public Shared bPrint As Boolean
End Class
