''' <summary>
''' Holds one restriction record, an integer tweak ID with status and tip strings, filled by the
''' constructor and readable or writable afterward through plain properties with no checks.
''' </summary>
Public Class RestrictInfo

#Region " Fields "

    Private mintTweakID As Integer
    Private mstrTip As String
    Private mstrStatus As String

#End Region

#Region " Properties "

    Public Property Status() As String
        Get
            Return mstrStatus
        End Get
        Set(ByVal Value As String)
            mstrStatus = Value
        End Set
    End Property

    Public Property Tip() As String
        Get
            Return mstrTip
        End Get
        Set(ByVal Value As String)
            mstrTip = Value
        End Set
    End Property

    Public Property TweakID() As Integer
        Get
            Return mintTweakID
        End Get
        Set(ByVal Value As Integer)
            mintTweakID = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Being the only constructor, this requires all three values at creation and stores each as
    ''' passed, including Nothing or empty strings.
    ''' </summary>
    Public Sub New(ByVal pTweakID As Integer, ByVal pStatus As String, _
                   ByVal pTip As String)

        mintTweakID = pTweakID
        mstrStatus = pStatus
        mstrTip = pTip

    End Sub

#End Region

End Class
