' An overflow flag block that has no inputs and one output bit. It can be used as a contact in
' selection but is not required as one in a ladder. It saves no data, has no help page and gives
' no parameters. Init is the one step here that changes state: it clears the output bit.
Imports System.Collections.Generic
<Serializable()> _
Public Class clsPsw : Inherits clsCoil

    ''' <summary>
    ''' Block type and names are set only when btvType is 0. For any other value they stay as the
    ''' base constructor left them.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid, ByVal btvType As Byte)
        MyBase.New(ovGrid)
        If btvType = 0 Then
            btmBlockType = &H43
            strpName = mdlGenaralFunctions.ResrcF.GetString("OV")
            strmTypeName = mdlGenaralFunctions.ResrcF.GetString("Overflow Flag")
        End If
        blnmIsContactRequiredInLadder = False
        blnmIsContactAllowedInSelection = True
        usmNumOfIps = 0
        usmNoOfOps = 1
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)
    End Sub

    ''' <summary>
    ''' The getter returns lmData unchanged and the setter discards its input, so this block adds no
    ''' bytes when saved and reads none when loaded.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As System.Collections.Generic.List(Of Byte)
        Get

            Return lmData
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of Byte))
        End Set
    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)

    End Sub

    Public Overrides Sub InitWatchColl()

    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As Main.clsVar, ByVal blnvMake As Boolean)


    End Sub

    Public Overrides Sub ReConfigureVariables()

    End Sub

    Public Overrides Sub Init()

        MyBase.Init()
        ' Forces the flag to start cleared after the base initialisation has run.
        lmOp(0).blnmOp = False
    End Sub


    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)

    End Sub
    ''' <summary>
    ''' Returns Nothing rather than an empty list, so callers must check for Nothing before using
    ''' the result.
    ''' </summary>
    Public Overrides Function GetParameters() As System.Collections.ArrayList
        Return Nothing

    End Function


    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)
    End Sub
End Class
