' Holds one message for the information window: category, number, description, and source line and
' column. The Browsable attributes let a bound grid show only the category icon and description,
' while number, line and column stay available to code. ToString gives the description for plain
' list display.
Imports System.Drawing

Public Class clsErrorOrWarning

    Enum enmCategory As Integer
        ERRORS = 0
        WARNINGS = 1
        INFORMATION = 2
    End Enum

    Public usmCategory As UShort
    Private imgCategory As Image
    Private usmNumber As UShort
    Private strmDescription As String
    Private ssmLineNum As Integer
    Private ssmColNum As Integer

    Public Sub New(ByVal usvCategory As UShort, ByVal usvNumber As UShort, ByVal strvDescription As String, ByVal ssvLineNum As Integer, ByVal ssvColNum As Integer)
        usmCategory = usvCategory
        ' The category picks its icon by index, so it must be a valid index into
        ' frmInfoWindow.ilCategory. The image is fixed here and does not follow later changes to
        ' the public usmCategory.
        imgCategory = frmInfoWindow.ilCategory.Images(usvCategory)
        usmNumber = usvNumber
        strmDescription = strvDescription
        ssmLineNum = ssvLineNum
        ssmColNum = ssvColNum
    End Sub

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DisplayName("Category")> _
    Public ReadOnly Property ImgpCategory() As Image
        Get
            Return imgCategory
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DisplayName("Number")> _
    Public ReadOnly Property uspNumber() As UShort
        Get
            Return usmNumber
        End Get
    End Property

    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.DisplayName("Description")> _
    Public ReadOnly Property strpDescription() As String
        Get
            Return strmDescription
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DisplayName("Line Number")> _
    Public ReadOnly Property uspLineNum() As Integer
        Get
            Return ssmLineNum
        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.DisplayName("Column Number")> _
    Public ReadOnly Property uspColNum() As Integer
        Get
            Return ssmColNum
        End Get
    End Property

    Overrides Function ToString() As String
        Return strmDescription
    End Function
End Class
