Option Strict
Option Explicit

''' <summary>
''' Builds register command sequences through MakeCmd. The first constructor serves BlockCopy, the
''' second BlockSet. Fields left unset stay zero, so BlockCopy on a BlockSet object copies from
''' address 0.
''' </summary>
Public Class clsStrFun
    Dim ulmSrcAddr As UInteger
    Dim ulmDstAddr As UInteger
    Dim usmSize As UShort
    Dim slmVal As Long
    Dim btmType As Byte

    Public Sub New(ByVal ulvSrcAddr As UInteger, ByVal ulvDstAddr As UInteger, ByVal usvSize As UShort)
        Me.ulmSrcAddr = ulvSrcAddr
        Me.ulmDstAddr = ulvDstAddr
        Me.usmSize = usvSize
    End Sub

    'Constructor to BlockSet
    Public Sub New(ByVal ulvDstAdd As UInteger, ByVal slvVal As Long, ByVal usvSize As UShort, ByVal btvType As Byte)
        Me.ulmDstAddr = ulvDstAdd
        Me.slmVal = slvVal
        Me.usmSize = usvSize
        Me.btmType = btvType
    End Sub

    Public Sub BlockCopy()
        'Instruction to copy
        MakeCmd(eCmd.BLOCK_COPY, 65535, 1024, ulmSrcAddr, 0)
        MakeCmd(eCmd.BLOCK_COPY, 65535, 1280, ulmDstAddr, 0)
        MakeCmd(eCmd.BLOCK_COPY, 65535, 256, 0, 0)
        MakeCmd(eCmd.BLOCK_COPY, 65535, 768, usmSize, 0)

        MakeCmd(&HE87C, 65534, 65534, 2, 0)
    End Sub

    '************************************************************************************
    'Function name   : BlockSet
    'Description     : This function sets a block of registers to the given value
    '************************************************************************************
    Public Sub BlockSet()
        Dim uscLVal As UShort, uscHVal As UShort, sdcPos As Short
        ' Types pair up as 0/3, 1/4 and 2/5. Any other type adds no commands.
        If (btmType = 0 Or btmType = 3) Then            'to set free assignable LVal
            MakeCmd(eCmd.BLOCK_SET, 65535, 0, slmVal, 0)
            MakeCmd(eCmd.BLOCK_COPY, 65535, 1280, ulmDstAddr, 0) 'destination address of source data 
            MakeCmd(eCmd.BLOCK_COPY, 65535, 768, usmSize, 0)    'size to be copied
            MakeCmd(&HEA7C, 65534, 65534, 2, 0) 'to set  LVal

        ElseIf (btmType = 1 Or btmType = 4) Then            'to set  free Hval

            MakeCmd(eCmd.BLOCK_COPY, 65535, 0, slmVal, 0)
            MakeCmd(eCmd.BLOCK_COPY, 65535, 1280, ulmDstAddr, 0) 'destination address of source data 
            MakeCmd(eCmd.BLOCK_COPY, 65535, 768, usmSize, 0)    'size to be copied
            MakeCmd(&HEA7D, 65534, 65534, 2, 0)         'To set Hval

        ElseIf (btmType = 2 Or btmType = 5) Then    'to set Free assignable LValand Hval

            ' Splits the value into two 16-bit halves, e.g. 196612 gives HVal 3 and LVal 4.
            uscHVal = CUShort((slmVal >> 16) And 65535)   'Find Hval
            uscLVal = CUShort((slmVal Mod 65536) And 65535)  'Find LVal

            MakeCmd(eCmd.BLOCK_COPY, 65535, 768, usmSize, 0)    'give size
            MakeCmd(eCmd.BLOCK_COPY, 65535, 0, uscLVal, 0)  'assign LVal
            MakeCmd(eCmd.BLOCK_COPY, 65535, 512, uscHVal, 0)    'assign Hval
            MakeCmd(eCmd.BLOCK_COPY, 65535, 1280, ulmDstAddr, 0) 'destination address of source data 

            'Instruction to set Free assignable LVal and Hval
            sdcPos = CShort(lmCmd.Count() - 1)

            MakeCmd(eCmd.BLOCK_COPY, 0, &H700, 0, 0)
            MakeCmd(eCmd.JUMP_IF_BUSY, 65535, 1280, 2, 0)

            MakeCmd(eCmd.BLOCK_COPY, 512, &H700, 0, 0)
            MakeCmd(eCmd.JUMP_IF_BUSY, 65535, 1280, 2, 0)

            MakeCmd(eCmd.JUMP_IF_CFG_TRUE, 65535, 768, 1, 0)

            ' Becomes a negative backward offset: with 10 commands before the loop, 9 minus 15
            ' gives -6.
            sdcPos -= CShort(lmCmd.Count())

            MakeCmdJump(eCmd.JUMP, sdcPos)


        Else

        End If

    End Sub

    '************************************************************************************

End Class
