' Supplies the choices for a string property edited through this TypeConverter, as in a property
' grid: three localized timer resolutions read from ResrcF.
Imports System.ComponentModel
Public Class TimerResolutions
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function

    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

        Dim lsTimerResolutions() As String = {ResrcF.GetString("10ms"), ResrcF.GetString("100ms"), ResrcF.GetString("1s")}

        Return New TypeConverter.StandardValuesCollection(lsTimerResolutions)

    End Function


    ''' <summary>
    ''' Returning True makes the list closed, so the editor offers only these three values and
    ''' accepts no free text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean

        Return True

    End Function

End Class
