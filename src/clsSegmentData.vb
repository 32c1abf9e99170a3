' Pairs two System.Drawing points marking a segment's start and end.
Imports System.Drawing

Public Structure clsSegmentData
    Public ptmStart As Point
    Public ptmEnd As Point
End Structure
