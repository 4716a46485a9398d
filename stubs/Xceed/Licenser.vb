' Stand-in for the Xceed Zip library, which cannot be had here: the component's licence key is only kept.
Namespace Xceed.Zip

    Public Class Licenser
        Private Shared mKey As String

        Public Shared Property LicenseKey() As String
            Get
                Return mKey
            End Get
            Set(ByVal value As String)
                mKey = value
            End Set
        End Property
    End Class

End Namespace
