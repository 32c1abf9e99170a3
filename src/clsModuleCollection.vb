''' <summary>
''' The modules of the device: almBaseColl holds its base modules, the first of which gives the
''' number of outputs the immediate coils may use.
''' </summary>
Public Class clsModuleCollection
    Public almBaseColl As New ArrayList

    Public Sub New()
        almBaseColl.Add(New clsBaseModule)
    End Sub
End Class

''' <summary>
''' A base module of the device, with its number of outputs from the settings.
''' </summary>
Public Class clsBaseModule
    Public NumOfOutputs As UShort = My.Settings.NumOfOutputs
End Class
