Option Strict On
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' Shared fields such as omGrid are not serialized, so only per-cell state like lmData travels with
''' a serialized cell.
''' </summary>
<Serializable()> Public MustInherit Class clsCell
    Inherits clsGlobalizedObject
    'SUMMARY: This class represents the base class for all cells placed on the
    '   sequence.  All other cell classes inherit this class

    ''' <summary>
    ''' The kinds of record a block's lpData starts with.
    ''' </summary>
    Public Enum enmBlocks As Byte
        Config = 0
        Arithmetic_Modulo = 1
    End Enum

    'SUMMARY:   A shared reference to the containing grid
    Public Shared omGrid As clsGrid

    ''' <summary>
    ''' Holds the cell's data (if ANY)
    ''' </summary>
    Protected lmData As New List(Of Byte) 'Holds the cell's data

    ''' <summary>
    ''' Browsable(False) keeps these members out of a property grid; blnpOutput and lpData carry no
    ''' such attribute here.
    ''' </summary>
    <Browsable(False)> Public MustOverride Property btpType() As Byte
    <Browsable(False)> Public MustOverride Property uspIndex() As UShort
    <Browsable(False)> Public MustOverride Property strpName() As String
    ''' <summary>
    ''' The flag selects between a short and a full description.
    ''' </summary>
    <Browsable(False)> Public MustOverride ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
    <Browsable(False)> Public MustOverride Property uspSfbIndex() As UShort
    '   SUMMARY:    Declares if this specific cell is contained (if relevant) in the
    '               output buffer
    <Browsable(False)> Public MustOverride Property blnpOutput() As Boolean
    '   SUMMARY:    Defines how the data is stored and recollected
    '               Uses Byte List
    Public MustOverride Property lpData(Optional ByVal btmSetVal As Byte = Nothing) As List(Of Byte)
    <Browsable(False)> Public MustOverride ReadOnly Property strpGetHelpID() As String

    ''' <summary>
    ''' omGrid is shared, so each new cell replaces the grid reference for every existing cell; the
    ''' last grid passed wins.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid)
        'Initialize the default cell object
        omGrid = ovGrid
    End Sub

#Region "Abstract methods"
    Public MustOverride Sub Draw(ByVal ptvPos As Point)
    '   INPUT:      ptPos   (the position to draw the cell)
    '   OUTPUT:     none

    Public MustOverride Function IsRouteClear() As Boolean
    '   INPUT:      none
    '   OUTPUT:     true (if route is clear)
    '               false (otherwise)
    '   NOTES:      Abstract method to check if the rung is conected to the 
    '               left rail

    Public MustOverride Sub Evaluate(ByVal ptvPos As Point)
    '   INPUT:      ptvPos
    '   OUTPUT:     none
    '   NOTES:      Determines the cell's output status

    Public MustOverride Function GetParameters() As ArrayList
    '   INPUT:      none
    '   OUTPUT:     Parameter array list object
    '   NOTES:      Returns nothing, if no parameters are assigned

    Public MustOverride Sub Init()
    '   INPUT:      none
    '   OUTPUT:     none
    '   NOTES:      Resets the cell based on its type
#End Region

#Region "generic cell methods"
    ''' <summary>
    ''' This empties the list instance itself, so a list already returned from lpData is emptied too
    ''' where lpData returns lmData, as clsBlankSpace does.
    ''' </summary>
    Public Sub ClearlpData()
        'Clear the data list
        lmData.Clear()
    End Sub
#End Region


End Class
