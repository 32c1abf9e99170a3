' Stand-in for the Crownwood.DotNetMagic form library (not served by any package registry):
' only what frmMain uses, a plain Windows Forms Form with a Style property.
Namespace Crownwood.DotNetMagic.Common
    ''' <summary>
    ''' The visual style a DotNetMagic form is drawn in; the stand-in draws every style as a plain form.
    ''' </summary>
    Public Enum VisualStyle
        IDE = 0
        Plain = 1
        Office2003 = 2
    End Enum
End Namespace

Namespace Crownwood.DotNetMagic.Forms
    ''' <summary>
    ''' A Windows Forms Form that keeps the visual style it is given.
    ''' </summary>
    Public Class DotNetMagicForm
        Inherits System.Windows.Forms.Form

        Private emStyle As Crownwood.DotNetMagic.Common.VisualStyle

        Public Property Style() As Crownwood.DotNetMagic.Common.VisualStyle
            Get
                Return emStyle
            End Get
            Set(ByVal value As Crownwood.DotNetMagic.Common.VisualStyle)
                emStyle = value
            End Set
        End Property
    End Class
End Namespace
