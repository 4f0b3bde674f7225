''' ----------------------------------------------------------------------------------------------------
''' <summary>
''' Konkretisierung FileHandlerUrlBuilder zur Verwendung mit ImageHandler
''' </summary>
''' ----------------------------------------------------------------------------------------------------
Namespace Handler.CacheControlled
''' <summary>
''' Adds a scaling name or a width and height to the base URL builder. GetUrlParameter emits
''' "scalingName", "width" and "height", the query keys that ImageHandler.CreateOrRemapFile reads.
''' </summary>
Public Class ImageHandlerUrlBuilder
    Inherits FileHandlerUrlBuilder

#Region " Declarations "
    Private _ScalingName As String
    Private _Width As Integer
    Private _Height As Integer
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every constructor chains to the three-argument one. The defaults are a Nothing filename and
    ''' AddTParameter False.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing)
    End Sub

    Public Sub New(pstrFilename As String)
        Me.New(pstrFilename, False)
    End Sub

    Public Sub New(pstrFilename As String, pbAddTParameter As Boolean)
        MyBase.New()

        Me.Filename = pstrFilename
        Me.AddTParameter = pbAddTParameter
    End Sub
#End Region

#Region "Properties"
    Public Property ScalingName() As String
        Get
            Return _ScalingName
        End Get
        Set(Value As String)
            _ScalingName = Value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return Me._Width
        End Get
        Set(Value As Integer)
            Me._Width = Value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return Me._Height
        End Get
        Set(Value As Integer)
            Me._Height = Value
        End Set
    End Property
#End Region

#Region "Public"
    ''' ----------------------------------------------------------------------------------------------------
    ''' <returns>UrlParameter</returns>
    ''' ----------------------------------------------------------------------------------------------------
    Public Overrides Function GetUrlParameter() As String
        ' A scaling name excludes width and height, just as the handler ignores them when
        ' scalingName is present.
        If Not String.IsNullOrEmpty(ScalingName) Then
            Return "scalingName=" & ScalingName
        End If

        Dim strUrlParameter As String = Nothing

        ' Zero or negative sizes are left out. With no positive size and no scaling name, the
        ' result is Nothing.
        If Me.Width > 0 Then strUrlParameter = "width=" & Me.Width.ToString()
        If Me.Height > 0 Then
            ' The separator is the HTML-encoded ampersand, so the result is meant for markup. For
            ' example, Width 200 and Height 100 give "width=200&amp;height=100".
            If Not String.IsNullOrEmpty(strUrlParameter) Then strUrlParameter &= "&amp;"
            strUrlParameter &= "height=" & Me.Height.ToString()
        End If

        Return strUrlParameter
    End Function
#End Region

End Class
End Namespace
