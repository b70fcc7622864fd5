''' <summary>
''' Holds descriptive data for one challenge as plain mutable values: text fields for identity and
''' authorship, four Int32 time thresholds, an Int32 price and a lap-race flag. The constructor
''' fills every field with an empty or zero default through the public properties, and no member
''' checks or relates the values, so callers own any consistency between them. Because the class is
''' marked Serializable, formatter-based serialization stores its private fields, so renaming or
''' retyping them affects data already stored.
''' </summary>
<Serializable()> Public Class SChallengeInfo

    Private vName As String
    Private vUId As String
    Private vFilename As String
    Private vAuthor As String
    Private vEnvironnement As String
    Private vMood As String
    Private vBronzeTime As Int32
    Private vSilverTime As Int32
    Private vGoldTime As Int32
    Private vAuthorTime As Int32
    Private vCopperPrice As Int32
    Private vLapRace As Boolean

    ''' <summary>
    ''' Delegates to init so a fresh instance never returns Nothing from its string properties until
    ''' a caller assigns it.
    ''' </summary>
    Sub New()
        Call init()
    End Sub

    ''' <summary>
    ''' Assigns through the properties rather than the fields; since each setter only stores its
    ''' value, the result is the same as setting the fields directly.
    ''' </summary>
    Private Sub init()
        name = ""
        uId = ""
        fileName = ""
        environnement = ""
        author = ""
        mood = ""
        ' Zero is only the unset default; nothing here orders the bronze, silver, gold and author
        ' times relative to each other.
        bronzeTime = 0
        silverTime = 0
        goldTime = 0
        authorTime = 0
        copperPrice = 0
        lapRace = False
    End Sub

    ''' <summary>
    ''' Each property is a direct get and set of its matching private field with no validation, so
    ''' Nothing or any string can still be stored after construction.
    ''' </summary>
    Public Property name() As String
        Get
            Return vName
        End Get

        Set(ByVal value As String)
            vName = value
        End Set
    End Property

    Public Property uId() As String
        Get
            Return vUId
        End Get

        Set(ByVal value As String)
            vUId = value
        End Set
    End Property

    Public Property fileName() As String
        Get
            Return vFilename
        End Get

        Set(ByVal value As String)
            vFilename = value
        End Set
    End Property


    Public Property author() As String
        Get
            Return vAuthor
        End Get

        Set(ByVal value As String)
            vAuthor = value

            End Set
    End Property


    Public Property environnement() As String
        Get
            Return vEnvironnement
        End Get

        Set(ByVal value As String)
            vEnvironnement = value
        End Set
    End Property

    Public Property mood() As String
        Get
            Return vMood
        End Get

        Set(ByVal value As String)
            vMood = value
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Int32, including negatives, without comparing it to the other times.
    ''' </summary>
    Public Property bronzeTime() As Int32
        Get
            Return vBronzeTime
        End Get

        Set(ByVal value As Int32)
            vBronzeTime = value
        End Set
    End Property

    Public Property silverTime() As Int32
        Get
            Return vSilverTime
        End Get

        Set(ByVal value As Int32)
            vSilverTime = value
        End Set
    End Property

    Public Property goldTime() As Int32
        Get
            Return vGoldTime
        End Get

        Set(ByVal value As Int32)
            vGoldTime = value
        End Set
    End Property

    Public Property authorTime() As Int32
        Get
            Return vAuthorTime
        End Get

        Set(ByVal value As Int32)
            vAuthorTime = value
        End Set
    End Property

    Public Property copperPrice() As Int32
        Get
            Return vCopperPrice
        End Get

        Set(ByVal value As Int32)
            vCopperPrice = value
        End Set
    End Property

    Public Property lapRace() As Boolean
        Get
            Return vLapRace
        End Get

        Set(ByVal value As Boolean)
            vLapRace = value
        End Set
    End Property

End Class
