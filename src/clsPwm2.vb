' Defines a PWM block variant that reuses clsPwm's behaviour and changes only its block type code,
' type value, display name and context help page.
Option Strict Off
Option Explicit On

<Serializable()> Public Class clsPwm2
    Inherits clsPwm

#Region "Constructor"
    'Consturctor
    Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        ' These are assigned after MyBase.New, so they replace any values the base constructor
        ' set.
        btmBlockType = 79
        btmType = 1
        strpName = ResrcF.GetString("415")
    End Sub
#End Region

#Region "help id for context help"
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "PWM02.html"
        End Get
    End Property
#End Region

End Class
