Imports System.Drawing

''' <summary>
''' Value type, so updating ptmTracker on a copy leaves the stored path unchanged.
''' </summary>
Public Structure clsPath
    ''' <summary>
    ''' Shared: all paths use one set of direction values.
    ''' </summary>
    Public Shared DIR_NO As Point
    Public Shared DIR_UP As Point
    Public Shared DIR_DOWN As Point
    Public Shared DIR_RIGHT As Point
    Public Shared DIR_RIGHT_UP As Point
    Public Shared DIR_RIGHT_DOWN As Point

    Public ptmPt As Point
    Public btmElementType As Byte 'Structure"element" type
    Public btmSfbType As Byte 'Structure"element"
    Public ptmTracker As Point 'Where we are currently during pathfind
    Public ptmStart As Point 'Where pathfind started on the grid
    Public ptmEnd As Point 'Where pathfind ended on the grid
    Public ptmChngDirPos As Point 'When and where we changed directions
    Public ptmDir As Point 'Direction we are currently going in
End Structure
