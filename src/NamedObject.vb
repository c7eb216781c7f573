''' <summary>
''' Pairs a name with one or two values of any type. The two-argument constructor passes Nothing for
''' the second value to the three-argument one, and each field can be read and replaced through its
''' property.
''' </summary>
Public Class NamedObject

    Private mValue As Object
    Private mName As String
    Private mValueTwo As Object

    Public Sub New(ByVal value As Object, ByVal name As String)

        ' Chaining keeps all field assignment in one constructor, so ValueTwo starts as Nothing
        ' here.
        Me.New(value, name, Nothing)

    End Sub

    Public Sub New(ByVal value As Object, ByVal name As String, ByVal valueTwo As Object)

        Me.mValue = value
        Me.mName = name
        Me.mValueTwo = valueTwo

    End Sub

    Public Property Value() As Object
        Get

            Return Me.mValue

        End Get
        Set(ByVal Value As Object)

            Me.mValue = Value

        End Set
    End Property

    Public Property Name() As String
        Get

            Return Me.mName

        End Get
        Set(ByVal Value As String)

            Me.mName = Value

        End Set
    End Property

    Public Property ValueTwo() As Object
        Get

            Return Me.mValueTwo

        End Get
        Set(ByVal Value As Object)

            Me.mValueTwo = Value

        End Set
    End Property

End Class
