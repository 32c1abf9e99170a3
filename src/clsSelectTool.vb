' Holds small data types for rung information and a rubber-band selection rectangle. A
' clsSelectTool is created at an anchor point, NewPoint recomputes the rectangle between the
' anchor and each new pointer position, and Draw paints it as a dashed outline.
Imports System.Windows.Forms

''' <summary>
''' Plain data holder; the three properties only read and write the public fields, and blnmOnlyConn
''' has no property.
''' </summary>
Class clsRungInfo
    Public ptmPrevStart As Point
    Public ptmAndStart As Point
    Public blnmProcessed As Boolean
    Public blnmOnlyConn As Boolean

    Public Property blnpProcessed() As Boolean
        Get
            Return blnmProcessed
        End Get
        Set(ByVal Value As Boolean)
            blnmProcessed = Value
        End Set
    End Property
    Public Property ptpAndStart() As Point
        Get
            Return ptmAndStart
        End Get
        Set(ByVal Value As Point)
            ptmAndStart = Value
        End Set
    End Property
    Public Property ptpPrevStart() As Point
        Get
            Return ptmPrevStart
        End Get
        Set(ByVal Value As Point)
            ptmPrevStart = Value
        End Set
    End Property

End Class

Public Class clsRungStartEnd
    Public imStart As Integer
    Public imEnd As Integer
End Class

Public Class clsSelectTool
    Private usmX As UInt16
    Private usmY As UInt16
    Private usmWidth As UInt16
    Private usmHeight As UInt16
    Private ptmPt1 As Point
    Private ptmPt2 As Point


    ''' <summary>
    ''' Only the first point is used: it becomes both the fixed anchor and the top-left corner, with
    ''' zero size.
    ''' </summary>
    Public Sub New(ByVal usvX1 As Integer, ByVal usvY1 As Integer, ByVal usvX2 As Integer, ByVal usvY2 As Integer)
        usmX = usvX1
        usmY = usvY1
        ptmPt1.X = usvX1
        ptmPt1.Y = usvY1
        usmWidth = 0
        usmHeight = 0
    End Sub

    Public Sub Draw(ByVal grfvGraphics As Graphics)
        Dim penl As New Pen(Color.Tomato, 1)
        penl.DashStyle = Drawing2D.DashStyle.Dash
        grfvGraphics.DrawRectangle(penl, ptmPt1.X, ptmPt1.Y, usmWidth, usmHeight)
        penl.Dispose()

    End Sub

    Public Sub NewPoint(ByVal sivPointerX As Integer, ByVal sivPointerY As Integer)
        ' Negative positions leave the previous rectangle unchanged and keep negative values out
        ' of the UInt16 fields.
        If sivPointerX < 0 Or sivPointerY < 0 Then
            Exit Sub
        End If
        ' Anchor (50,40) and pointer (20,70) give width 30 with left edge 20, and height 30 with
        ' top edge 40.
        usmWidth = Math.Abs(sivPointerX - usmX)
        If usmX < sivPointerX Then
            ptmPt1.X = usmX
        Else
            ptmPt1.X = sivPointerX
        End If
        usmHeight = Math.Abs(sivPointerY - usmY)
        If usmY < sivPointerY Then
            ptmPt1.Y = usmY
        Else
            ptmPt1.Y = sivPointerY
        End If

        ptmPt2 = ptmPt1 + New Point(usmWidth, usmHeight)
    End Sub
End Class
