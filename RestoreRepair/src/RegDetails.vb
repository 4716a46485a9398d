#Region " RegDetails "

''' <summary>
''' A class created for storing restore registry information, in regards
''' to file path, username, and user ID. This is used mostly for memory
''' data transfer.
''' </summary>
Public Class RegDetails

#Region " Declarations "

    ''' <summary>
    ''' An enumeration of data restore types used for restoring
    ''' certain items.
    ''' </summary>
    Public Enum RestoreType
        ''' <summary>
        ''' The values are numbered explicitly, so a new member should take an unused number and
        ''' leave the existing ones unchanged.
        ''' </summary>
        AddressBook = 0
        Registry = 1
        DataFiles = 2
    End Enum

    ''' <summary>
    ''' These fields change only through this constructor or the property setters. Nothing keeps
    ''' them consistent with one another.
    ''' </summary>
    Dim mRestoreType As RestoreType
    Dim mBossProfileBackPath As String
    Dim mUsername As String
    Dim mNewUserID As String

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Specifies the type of data to restore.
    ''' </summary>
    Public Property DetailRestoreType() As RestoreType
        Get
            Return mRestoreType
        End Get
        Set(ByVal Value As RestoreType)
            mRestoreType = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifies the path of the exported boss profile.
    ''' </summary>
    ''' <returns>String</returns>
    Public Property BossProfileBackPath() As String
        Get
            Return mBossProfileBackPath
        End Get
        Set(ByVal Value As String)
            mBossProfileBackPath = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifies the name of the user to restore data for.
    ''' </summary>
    ''' <returns>String</returns>
    Public Property Username() As String
        Get
            Return mUsername
        End Get
        Set(ByVal Value As String)
            mUsername = Value
        End Set
    End Property

    ''' <summary>
    ''' Specifies the new username ID for the user to restore.
    ''' </summary>
    ''' <returns>String</returns>
    Public Property NewUserID() As String
        Get
            Return mNewUserID
        End Get
        Set(ByVal Value As String)
            mNewUserID = Value
        End Set
    End Property

#End Region

#Region " New "


    ''' <summary>
    ''' This is the only constructor, so every instance must be given all four values. They are
    ''' stored as passed, with no checks, so Nothing or empty strings are accepted and will be
    ''' returned by the properties.
    ''' </summary>
    Public Sub New(ByVal pType As RestoreType, ByVal pPath As String, _
            ByVal pName As String, ByVal pID As String)
        mRestoreType = pType
        mBossProfileBackPath = pPath
        mUsername = pName
        mNewUserID = pID
    End Sub
#End Region

End Class

#End Region
