Imports System.Xml.Serialization

<System.Serializable(), XmlRoot("PersonalProfile", Namespace:="")> Public Class PersonalProfile

    Public Enum enumGender

        <XmlEnum(Name:="Male")> Male
        <XmlEnum(Name:="Female")> Female

    End Enum

    Public Enum enumEyeColor

        <XmlEnum(Name:="Blue")> Blue
        <XmlEnum(Name:="Brown")> Brown
        <XmlEnum(Name:="Green")> Green
        <XmlEnum(Name:="Hazel")> Hazel
        <XmlEnum(Name:="Other")> Other

    End Enum

    Public Enum enumHairColor

        <XmlEnum(Name:="Black")> Black
        <XmlEnum(Name:="Blonde")> Blonde
        <XmlEnum(Name:="Brown")> Brown
        <XmlEnum(Name:="Brunette")> Brunette
        <XmlEnum(Name:="Gray")> Gray
        <XmlEnum(Name:="Red")> Red
        <XmlEnum(Name:="Other")> Other

    End Enum

    Public Enum enumBloodType

        <XmlEnum(Name:="O Positive")> Opositive
        <XmlEnum(Name:="O Negative")> Onegative
        <XmlEnum(Name:="A Positive")> Apositive
        <XmlEnum(Name:="A Negative")> Anegative
        <XmlEnum(Name:="B Positive")> Bpositive
        <XmlEnum(Name:="B Negative")> Bnegative
        <XmlEnum(Name:="AB Positive")> ABpositive
        <XmlEnum(Name:="AB Negative")> ABnegative
        <XmlEnum(Name:="Dont Know")> DontKnow
        <XmlEnum(Name:="Other")> Other

    End Enum

#Region "Properties Defined"

    Private m_FirstName As String
    Private m_LastName As String
    Private m_PhoneNumber As Long
    Private m_Street As String
    Private m_City As String
    Private m_Zip As Long
    Private m_State As String
    Private m_BirthDate As Date
    Private m_Weight As Double
    Private m_Height As Integer
    Private m_Gender As enumGender
    Private m_HairColor As enumHairColor
    Private m_EyeColor As enumEyeColor
    Private m_MedicalConditions As String
    Private m_BloodType As enumBloodType

    ''' <summary>
    ''' Firstname of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="FirstName")> Public Property FirstName() As String
        Get
            Return m_FirstName
        End Get
        Set(ByVal Value As String)
            m_FirstName = Value
        End Set
    End Property

    ''' <summary>
    ''' lastname of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="LastName")> Public Property LastName() As String
        Get
            Return m_LastName
        End Get
        Set(ByVal Value As String)
            m_LastName = Value
        End Set
    End Property

    ''' <summary>
    ''' Birthdate of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="BirthDate", DataType:="date")> Public Property BirthDate() As Date
        Get
            Return m_BirthDate
        End Get
        Set(ByVal Value As Date)
            m_BirthDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Weight of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="Weight")> Public Property Weight() As Double
        Get
            Return m_Weight
        End Get
        Set(ByVal Value As Double)
            m_Weight = Value
        End Set
    End Property

    ''' <summary>
    ''' Height of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="Height")> Public Property Height() As Integer
        Get
            Return m_Height
        End Get
        Set(ByVal Value As Integer)
            m_Height = Value
        End Set
    End Property

    ''' <summary>
    ''' Gender of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="Gender")> Public Property Gender() As enumGender
        Get
            Return m_Gender
        End Get
        Set(ByVal Value As enumGender)
            m_Gender = Value
        End Set
    End Property

    ''' <summary>
    ''' Eye Color of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="EyeColor")> Public Property EyeColor() As enumEyeColor
        Get
            Return m_EyeColor
        End Get
        Set(ByVal Value As enumEyeColor)
            m_EyeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Blood Type of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="BloodType")> Public Property BloodType() As enumBloodType
        Get
            Return m_BloodType
        End Get
        Set(ByVal Value As enumBloodType)
            m_BloodType = Value
        End Set
    End Property

    ''' <summary>
    ''' Hair Color of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="HairColor")> Public Property HairColor() As enumHairColor
        Get
            Return m_HairColor
        End Get
        Set(ByVal Value As enumHairColor)
            m_HairColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Street address of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="StreetAddress")> Public Property StreetAddress() As String
        Get
            Return m_Street
        End Get
        Set(ByVal Value As String)
            m_Street = Value
        End Set
    End Property

    ''' <summary>
    '''  City of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="City")> Public Property City() As String
        Get
            Return m_City
        End Get
        Set(ByVal Value As String)
            m_City = Value
        End Set
    End Property

    ''' <summary>
    ''' Zip code of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="ZipCode")> Public Property ZipCode() As Long
        Get
            Return m_Zip
        End Get
        Set(ByVal Value As Long)
            m_Zip = Value
        End Set
    End Property

    ''' <summary>
    ''' State of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="State")> Public Property State() As String
        Get
            Return m_State
        End Get
        Set(ByVal Value As String)
            m_State = Value
        End Set
    End Property

    ''' <summary>
    ''' Phone number of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="PhoneNumber")> Public Property PhoneNumber() As Long
        Get
            Return m_PhoneNumber
        End Get
        Set(ByVal Value As Long)
            m_PhoneNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Medical conditions of the person contained within the class
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <XmlElement(ElementName:="MedicalConditions")> Public Property MedicalConditions() As String
        Get
            Return m_MedicalConditions
        End Get
        Set(ByVal Value As String)
            m_MedicalConditions = Value
        End Set
    End Property

#End Region

#Region "NewProperties"

    ''' <summary>
    ''' Constructor for adding a name to a personal profile
    ''' </summary>
    ''' <param name="firstName"></param>
    ''' <param name="lastName"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal firstName As String, ByVal lastName As String)

        Me.FirstName = firstName
        Me.LastName = lastName

    End Sub

    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Returns a persons full name as a string
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFullName() As String

        Return Me.FirstName + " " + Me.LastName
    End Function

    ''' <summary>
    ''' Returns The full address of the person contained within a string
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFullAddress() As String

        Return Me.StreetAddress & " " & Me.City & " " & Me.ZipCode & " " & Me.State
    End Function

#End Region

End Class
