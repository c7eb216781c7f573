''' <summary>
''' Holds a group's numeric identifier, name, description and a connection string as settable fields
''' with no validation; clsUser below declares no members.
''' </summary>
Public Class clsUserGroup

    Private m_intMeID As Integer
    Private m_strGroupName As String
    Private m_strGroupDescription As String
    ''' <summary>
    ''' Until a field is set it keeps its type default: zero for MeID and Nothing for the three
    ''' strings.
    ''' </summary>
    Private m_strConString As String

    Public Sub New()

        MyBase.New()

    End Sub

    Public Property MeID() As Integer
        Get
            Return m_intMeID
        End Get
        Set(ByVal Value As Integer)
            m_intMeID = Value
        End Set
    End Property

    Public Property GroupName() As String
        Get
            Return m_strGroupName
        End Get
        Set(ByVal Value As String)
            m_strGroupName = Value
        End Set
    End Property

    Public Property GroupDescription() As String
        Get
            Return m_strGroupDescription
        End Get
        Set(ByVal Value As String)
            m_strGroupDescription = Value
        End Set
    End Property

    Public Property ConString() As String
        Get
            Return m_strConString
        End Get
        Set(ByVal Value As String)
            m_strConString = Value
        End Set
    End Property
End Class


''' <summary>
''' With no members, instances offer only what Object supplies.
''' </summary>
Public Class clsUser

End Class
