''' <summary>
''' Holds text attributes, two integer values and three Single arrays, each behind its own get/set
''' property with no validation. The text fields start as empty strings and the integers as 0, while
''' the arrays stay Nothing until a caller assigns them. The integer-backed properties iAddress and
''' iNowPattrnNo are declared as String, so every read and write goes through Visual Basic's
''' implicit conversion between Integer and String.
''' </summary>
Public Class RensatoOnlineProperty
    Private _txtType As String = ""
    Private _txtName As String = ""
    Private _txtCode As String = ""
    Private _txtArea As String = ""
    Private _txtTani As String = ""
    Private _txtModel As String = ""
    Private _txtModelSub As String = ""
    Private _iAddress As Integer = 0
    Private _iNowPattrnNo As Integer = 0
    ''' <summary>
    ''' These three arrays start as Nothing, not empty, so a reader must check before indexing. The
    ''' getters return the stored array reference itself, so element changes made through a returned
    ''' array change the data held here.
    ''' </summary>
    Private _dDataRndLow() As Single
    Private _dDataRndhi() As Single
    Private _dDataRnd() As Single

    Public Property txtType() As String
        Get
            Return _txtType
        End Get
        Set(ByVal value As String)
            _txtType = value
        End Set
    End Property

    Public Property txtName() As String
        Get
            Return _txtName
        End Get
        Set(ByVal value As String)
            _txtName = value
        End Set
    End Property

    Public Property txtCode() As String
        Get
            Return _txtCode
        End Get
        Set(ByVal value As String)
            _txtCode = value
        End Set
    End Property

    Public Property txtArea() As String
        Get
            Return _txtArea
        End Get
        Set(ByVal value As String)
            _txtArea = value
        End Set
    End Property

    Public Property txtTani() As String
        Get
            Return _txtTani
        End Get
        Set(ByVal value As String)
            _txtTani = value
        End Set
    End Property

    Public Property txtModel() As String
        Get
            Return _txtModel
        End Get
        Set(ByVal value As String)
            _txtModel = value
        End Set
    End Property

    Public Property txtModelSub() As String
        Get
            Return _txtModelSub
        End Get
        Set(ByVal value As String)
            _txtModelSub = value
        End Set
    End Property

    ''' <summary>
    ''' The getter turns the Integer into decimal text (0 becomes "0"). The setter converts the text
    ''' back to Integer, so "12" stores 12, "3.6" rounds to 4, and non-numeric text such as ""
    ''' throws InvalidCastException.
    ''' </summary>
    Public Property iAddress() As String
        Get
            Return _iAddress
        End Get
        Set(ByVal value As String)
            _iAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Same Integer-as-String conversion as iAddress, with the same failure on non-numeric text.
    ''' </summary>
    Public Property iNowPattrnNo() As String
        Get
            Return _iNowPattrnNo
        End Get
        Set(ByVal value As String)
            _iNowPattrnNo = value
        End Set
    End Property

    Public Property dataRndLow() As Single()
        Get
            Return _dDataRndLow
        End Get
        Set(ByVal value As Single())
            _dDataRndLow = value
        End Set
    End Property
    Public Property dataRndHi() As Single()
        Get
            Return _dDataRndhi
        End Get
        Set(ByVal value As Single())
            _dDataRndhi = value
        End Set
    End Property
    Public Property dataRnd() As Single()
        Get
            Return _dDataRnd
        End Get
        Set(ByVal value As Single())
            _dDataRnd = value
        End Set
    End Property

End Class
