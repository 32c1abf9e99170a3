''' <summary>
''' A variable or constant of the ladder: its value, its data type code, its address in the
''' device's memory and the name it is listed under. The operators compute on the values as the
''' blocks' Evaluate uses them; an arithmetic result out of the range of its type sets the grid's
''' overflow flag, and one in range clears it.
''' </summary>
<Serializable()> Public Class clsVar
    Public sdmVal As Long
    Public usmType As UShort
    Public usmAddr As UShort
    Public btmSourceType As Byte
    Public strmErrName As String = ""
    Private strmName As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal usvType As UShort)
        usmType = usvType
    End Sub

    Public Sub New(ByVal usvType As UShort, ByVal slvVal As Long)
        usmType = usvType
        sdmVal = slvVal
    End Sub

    Public Sub New(ByVal usvType As UShort, ByVal slvVal As Long, ByVal usvAddr As UShort)
        Me.New(usvType, slvVal)
        usmAddr = usvAddr
    End Sub

    Public Property Name() As String
        Get
            Return strmName
        End Get
        Set(ByVal value As String)
            strmName = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the variable itself; an assignment copies only the value given.
    ''' </summary>
    Public Property opValue() As clsVar
        Get
            Return Me
        End Get
        Set(ByVal value As clsVar)
            sdmVal = value.sdmVal
        End Set
    End Property

    ''' <summary>
    ''' Element 0 is the variable itself; an assignment copies the whole variable given.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As clsVar
        Get
            Return Me
        End Get
        Set(ByVal value As clsVar)
            sdmVal = value.sdmVal
            usmType = value.usmType
            usmAddr = value.usmAddr
            btmSourceType = value.btmSourceType
            strmErrName = value.strmErrName
            strmName = value.strmName
        End Set
    End Property

    ''' <summary>
    ''' Gives the variable the address usrAddr and moves usrAddr past it by the size of its type.
    ''' </summary>
    Public Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte, ByVal ovRefVar As clsVar)
        usmAddr = usrAddr
        usrAddr = CUShort(usrAddr + clsArithmeticAdd.GetTypeSize(usmType))
    End Sub

    ''' <summary>
    ''' Names the variable and types it as a variable of the ladder, and lists it in the watch
    ''' collection given.
    ''' </summary>
    Public Sub InitVar(ByVal lvWatchColl As List(Of clsVar), ByVal strvName As String, ByVal usvType As UShort, ByVal btvBlockType As Byte, ByVal usvIndex As UShort)
        strmName = strvName
        usmType = usvType
        btmSourceType = enmItemType.Addr
        If lvWatchColl IsNot Nothing AndAlso Not lvWatchColl.Contains(Me) Then lvWatchColl.Add(Me)
    End Sub

    ''' <summary>
    ''' The name, or the value of a variable with none.
    ''' </summary>
    Public Overrides Function ToString() As String
        If strmName = "" Then Return CStr(sdmVal)
        Return strmName
    End Function

    ''' <summary>
    ''' The result takes the type of a and sets or clears the overflow flag of the grid; a failed
    ''' operation (blnvFailed) sets it whatever the value.
    ''' </summary>
    Private Shared Function Result(ByVal a As clsVar, ByVal slvVal As Long, Optional ByVal blnvFailed As Boolean = False) As clsVar
        Dim ovResult As New clsVar(a.usmType, slvVal)
        If clsCell.omGrid IsNot Nothing AndAlso clsCell.omGrid.omCoilColl IsNot Nothing Then
            clsCell.omGrid.omCoilColl.omOverflowFlg.lmOp(0).blnmOp = blnvFailed OrElse _
                Not clsArithmeticAdd.IsValueIsInTheRange(ovResult, clsArithmeticAdd.AssignDataType(CByte(a.usmType)))
        End If
        Return ovResult
    End Function

    Public Shared Operator +(ByVal a As clsVar, ByVal b As clsVar) As clsVar
        Return Result(a, a.sdmVal + b.sdmVal)
    End Operator

    Public Shared Operator -(ByVal a As clsVar, ByVal b As clsVar) As clsVar
        Return Result(a, a.sdmVal - b.sdmVal)
    End Operator

    Public Shared Operator *(ByVal a As clsVar, ByVal b As clsVar) As clsVar
        Return Result(a, a.sdmVal * b.sdmVal)
    End Operator

    ''' <summary>
    ''' A zero divisor gives 0 and sets the overflow flag.
    ''' </summary>
    Public Shared Operator Mod(ByVal a As clsVar, ByVal b As clsVar) As clsVar
        If b.sdmVal = 0 Then Return Result(a, 0, True)
        Return Result(a, a.sdmVal Mod b.sdmVal)
    End Operator

    Public Shared Operator Or(ByVal a As clsVar, ByVal b As clsVar) As clsVar
        Return Result(a, a.sdmVal Or b.sdmVal)
    End Operator

    Public Shared Operator +(ByVal a As clsVar, ByVal b As Long) As clsVar
        Return Result(a, a.sdmVal + b)
    End Operator

    Public Shared Operator -(ByVal a As clsVar, ByVal b As Long) As clsVar
        Return Result(a, a.sdmVal - b)
    End Operator

    Public Shared Operator <(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal < b.sdmVal)
    End Operator

    Public Shared Operator >(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal > b.sdmVal)
    End Operator

    Public Shared Operator >=(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal >= b.sdmVal)
    End Operator

    Public Shared Operator <=(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal <= b.sdmVal)
    End Operator

    Public Shared Operator =(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal = b.sdmVal)
    End Operator

    Public Shared Operator <>(ByVal a As clsVar, ByVal b As clsVar) As clsBit
        Return New clsBit(a.sdmVal <> b.sdmVal)
    End Operator
End Class
