''' <summary>
''' Holds a set of values in memory: one Integer value and a series of string values, each read and
''' written through a property. Nothing here loads, saves or checks them. Callers fill and read them
''' elsewhere.
''' </summary>
Public Class clsSettings

    ''' <summary>
    ''' Each property below returns and stores its own backing field as it stands, with no trimming,
    ''' conversion or validation.
    ''' </summary>
    Private prServer As String
    Public Property pServer() As String
        Get
            Return prServer
        End Get
        Set(ByVal Value As String)
            prServer = Value
        End Set
    End Property

    Private prUser As String
    Public Property pUser() As String
        Get
            Return prUser
        End Get
        Set(ByVal Value As String)
            prUser = Value
        End Set
    End Property

    Private prPass As String
    Public Property pPass() As String
        Get
            Return prPass
        End Get
        Set(ByVal Value As String)
            prPass = Value
        End Set
    End Property

    Private prDb As String
    Public Property pDb() As String
        Get
            Return prDb
        End Get
        Set(ByVal Value As String)
            prDb = Value
        End Set
    End Property

    ''' <summary>
    ''' pPrnname, pPrnsize, pPrnunit, pPrnDlg and pChkPreview are all plain strings. Any numeric or
    ''' yes/no reading of them happens in the calling code.
    ''' </summary>
    Private prPrnname As String
    Public Property pPrnname() As String
        Get
            Return prPrnname
        End Get
        Set(ByVal Value As String)
            prPrnname = Value
        End Set
    End Property

    Private prPrnsize As String
    Public Property pPrnsize() As String
        Get
            Return prPrnsize
        End Get
        Set(ByVal Value As String)
            prPrnsize = Value
        End Set
    End Property

    Private prPrnunit As String
    Public Property pPrnunit() As String
        Get
            Return prPrnunit
        End Get
        Set(ByVal Value As String)
            prPrnunit = Value
        End Set
    End Property

    Private prPrnDlg As String
    Public Property pPrnDlg() As String
        Get
            Return prPrnDlg
        End Get
        Set(ByVal Value As String)
            prPrnDlg = Value
        End Set
    End Property

    Private prChkPreview As String
    Public Property pChkPreview() As String
        Get
            Return prChkPreview
        End Get
        Set(ByVal Value As String)
            prChkPreview = Value
        End Set
    End Property

    Private prSenyo As String
    Public Property pSenyo() As String
        Get
            Return prSenyo
        End Get
        Set(ByVal Value As String)
            prSenyo = Value
        End Set
    End Property

    Private prShameiS As String
    Public Property pShameiS() As String
        Get
            Return prShameiS
        End Get
        Set(ByVal Value As String)
            prShameiS = Value
        End Set
    End Property

    Private prShameiZ As String
    Public Property pShameiZ() As String
        Get
            Return prShameiZ
        End Get
        Set(ByVal Value As String)
            prShameiZ = Value
        End Set
    End Property

    Private prBikouZ As String
    Public Property pBikouZ() As String
        Get
            Return prBikouZ
        End Get
        Set(ByVal Value As String)
            prBikouZ = Value
        End Set
    End Property

    ''' <summary>
    ''' pDateNendo is a String, not a Date, so nothing parses or checks its format when it is set.
    ''' </summary>
    Private prDateNendo As String
    Public Property pDateNendo() As String
        Get
            Return prDateNendo
        End Get
        Set(ByVal Value As String)
            prDateNendo = Value
        End Set
    End Property

    ''' <summary>
    ''' pYear is the only property typed as Integer. Unset, it reads 0, while every string property
    ''' reads Nothing until assigned.
    ''' </summary>
    Private prYear As Integer
    Public Property pYear() As Integer
        Get
            Return prYear
        End Get
        Set(ByVal Value As Integer)
            prYear = Value
        End Set
    End Property

End Class
