''' <summary>
''' Holds one operation record as an id plus computer, user, time and operation strings, and offers
''' two lookup objects over those fields. The shared PN returns each property's own name and PM a
''' Chinese caption for it; frmOperateRecord uses PN to find the columns built from an Info list and
''' PM to rename them, bind grid columns and sort. The Value field wraps the same instance, so reads
''' and writes through it reach these backing fields.
''' </summary>
Friend Class Info
    ''' <summary>
    ''' Backing fields start at their defaults: 0 here, and Nothing for the string fields until they
    ''' are set.
    ''' </summary>
    Private _A01_Id As Integer
    Public Property A01_Id() As Integer
        Get
            Return _A01_Id
        End Get
        Set(ByVal Value As Integer)
            _A01_Id = Value
        End Set
    End Property

    Private _A02_cComputer As String
    Public Property A02_cComputer() As String
        Get
            Return _A02_cComputer
        End Get
        Set(ByVal Value As String)
            _A02_cComputer = Value
        End Set
    End Property

    Private _A03_cUserName As String
    Public Property A03_cUserName() As String
        Get
            Return _A03_cUserName
        End Get
        Set(ByVal Value As String)
            _A03_cUserName = Value
        End Set
    End Property

    Private _A04_cTime As String
    Public Property A04_cTime() As String
        Get
            Return _A04_cTime
        End Get
        Set(ByVal Value As String)
            _A04_cTime = Value
        End Set
    End Property

    Private _A05_cOperate As String
    Public Property A05_cOperate() As String
        Get
            Return _A05_cOperate
        End Get
        Set(ByVal Value As String)
            _A05_cOperate = Value
        End Set
    End Property

#Region "Property"
    ''' <summary>
    ''' Built with True, so each getter returns the property's own name; for example, PN.A04_cTime
    ''' gives "A04_cTime". getTable looks columns up by these names.
    ''' </summary>
    Public Shared PN As New PropertyName(True)
    ''' <summary>
    ''' Built with False, so the same getters return the captions. The grid's DataPropertyName, the
    ''' renamed columns and the sort key all come from here, which keeps them in step.
    ''' </summary>
    Public Shared PM As New PropertyName(False)
    ''' <summary>
    ''' Each Info carries a PropertyValue over itself, and its setters write straight into that Info.
    ''' </summary>
    Public Value As New PropertyValue(Me)
    Public Class PropertyValue
        ''' <summary>
        ''' The wrapped Info. Every property below reads and writes its public properties and holds
        ''' no values of its own.
        ''' </summary>
        Private mdl As Info
        Friend Sub New(ByVal mdl As Info)
            Me.mdl = mdl
        End Sub
        Public Property A01_Id() As Integer
            Get
                Return mdl.A01_Id
            End Get
            Set(ByVal Value As Integer)
                mdl.A01_Id = Value
            End Set
        End Property

        Public Property A02_cComputer() As String
            Get
                Return mdl.A02_cComputer
            End Get
            Set(ByVal Value As String)
                mdl.A02_cComputer = Value
            End Set
        End Property

        Public Property A03_cUserName() As String
            Get
                Return mdl.A03_cUserName
            End Get
            Set(ByVal Value As String)
                mdl.A03_cUserName = Value
            End Set
        End Property

        Public Property A04_cTime() As String
            Get
                Return mdl.A04_cTime
            End Get
            Set(ByVal Value As String)
                mdl.A04_cTime = Value
            End Set
        End Property

        Public Property A05_cOperate() As String
            Get
                Return mdl.A05_cOperate
            End Get
            Set(ByVal Value As String)
                mdl.A05_cOperate = Value
            End Set
        End Property

    End Class

    Public Class PropertyName
        ''' <summary>
        ''' True selects the property-name strings and False the captions; the choice is fixed when
        ''' the object is constructed.
        ''' </summary>
        Private bType As Boolean
        Friend Sub New(ByVal bType As Boolean)
            Me.bType = bType
        End Sub
        Public ReadOnly Property A01_Id() As String
            Get
                ' IIf evaluates both literal arguments and returns Object, which is converted to
                ' String on return.
                Return IIf(bType, "A01_Id", "编号")
            End Get
        End Property

        Public ReadOnly Property A02_cComputer() As String
            Get
                Return IIf(bType, "A02_cComputer", "计算机名")
            End Get
        End Property

        Public ReadOnly Property A03_cUserName() As String
            Get
                Return IIf(bType, "A03_cUserName", "用户名")
            End Get
        End Property

        Public ReadOnly Property A04_cTime() As String
            Get
                Return IIf(bType, "A04_cTime", "时间")
            End Get
        End Property

        Public ReadOnly Property A05_cOperate() As String
            Get
                Return IIf(bType, "A05_cOperate", "操作")
            End Get
        End Property


    End Class

#End Region
End Class
''' <summary>
''' getTable hands this to toTable as an IList, which Collection(Of Info) implements.
''' </summary>
Friend Class InfoCollection
    Inherits ObjectModel.Collection(Of Info)
End Class
