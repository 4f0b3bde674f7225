' Splits a composite format string into literal and placeholder pieces, and evaluates those pieces
' against an object or a dictionary of named values. SplitFormat walks the text with
' GetIndexOfExpressionStart and GetIndexOfExpressionEnd, which treat doubled braces as escaped
' text. It emits a LiteralFormat for plain text and a FormatExpression for each braced part. A
' FormatExpression splits its text once into a property path and an optional format, and flags
' malformed text instead of throwing. Evaluation goes through DataBinder.Eval, so paths may use
' dotted property access, and binding failures surface as FormatException.
Namespace Extensions.StringFormat

    Public Class FormatExpression
        Implements ITextExpression

        Private mbInvalidExpression As Boolean = False
        Private mstrExpression As String
        Private mstrFormat As String

        ''' <summary>
        ''' Only the first colon separates the path from the format, so "{When:HH:mm}" gives
        ''' Expression "When" and Format "HH:mm". Text not wrapped in braces is kept whole and
        ''' marked invalid, so the error appears at Eval rather than here.
        ''' </summary>
        Sub New(ByVal expression As String)
            If Not expression.StartsWith("{") Or Not expression.EndsWith("}") Then
                InvalidExpression = True
                Me.Expression = expression
                Return
            End If

            Dim expressionBody = expression.Substring(1, expression.Length - 2)
            Dim colonIndex As Integer = expressionBody.IndexOf(":")
            If colonIndex < 0 Then
                ' With no colon, a body that starts with a brace but does not end with one, or the
                ' reverse, is unbalanced: "{{a}" leaves "{a" and is invalid.
                If expressionBody.StartsWith("{") <> expressionBody.EndsWith("}") Then
                    InvalidExpression = True
                End If
                Me.Expression = expressionBody
            Else
                Me.Expression = expressionBody.Substring(0, colonIndex)
                Format = expressionBody.Substring(colonIndex + 1)
            End If
        End Sub

        Public Property InvalidExpression As Boolean
            Get
                Return mbInvalidExpression
            End Get
            Private Set(ByVal value As Boolean)
                mbInvalidExpression = value
            End Set
        End Property

        Public Property Expression As String
            Get
                Return mstrExpression
            End Get
            Private Set(ByVal value As String)
                mstrExpression = value
            End Set
        End Property

        Public Property Format As String
            Get
                Return mstrFormat
            End Get
            Private Set(ByVal value As String)
                mstrFormat = value
            End Set
        End Property

        ''' <summary>
        ''' The first dot-separated segment is the dictionary key and the rest is a path on its
        ''' value. For example, "Order.Total" with Format "N2" looks up "Order" and binds
        ''' "Value.Total" on a wrapper whose Value property returns it, formatted by "{0:N2}".
        ''' Without a Format, the dictionary value itself is returned through ToString and the path
        ''' after the dot is not applied.
        ''' </summary>
        Public Function Eval(ByVal o As Dictionary(Of String, Object)) As String Implements ITextExpression.Eval
            If InvalidExpression Then
                Throw New System.FormatException("Invalid expression")
            End If

            Try
                Dim evaledString As Object
                Dim subObj As String
                Dim subExpression As String
                If Expression.Contains(".") = True Then

                    Dim indexOfDot As Integer
                    indexOfDot = Expression.IndexOf(".")
                    subObj = Expression.Substring(0, indexOfDot)
                    subExpression = "Value" & Expression.Substring(indexOfDot)

                Else
                    subObj = Expression
                    subExpression = "Value"
                End If


                If o.ContainsKey(subObj) = True Then

                    If String.IsNullOrEmpty(Format) Then
                        evaledString = o(subObj)
                    Else
                        evaledString = Web.UI.DataBinder.Eval(New DummyEvalContainer(o(subObj)), subExpression, "{0:" & Format & "}")
                    End If


                Else

                    ' A missing key surfaces as this exception with the key name; only
                    ' HttpException is turned into FormatException.
                    Throw New StringFormatKeyNotFoundException(subObj)

                End If

                If evaledString Is Nothing Then
                    Return String.Empty
                End If

                Return evaledString.ToString()
            Catch ex As System.Web.HttpException
                Throw New System.FormatException()
            End Try
        End Function

        ''' <summary>
        ''' Binds Expression as a property path directly on o; unlike the dictionary overload, the
        ''' path is evaluated whether or not a Format is set.
        ''' </summary>
        Public Function Eval(ByVal o As Object) As String Implements ITextExpression.Eval
            If InvalidExpression Then
                Throw New System.FormatException("Invalid expression")
            End If

            Try
                Dim evaledString As Object
                If String.IsNullOrEmpty(Format) Then
                    evaledString = Web.UI.DataBinder.Eval(o, Expression)
                    If evaledString Is Nothing Then
                        Return String.Empty
                    End If
                    Return evaledString.ToString()
                Else
                    evaledString = Web.UI.DataBinder.Eval(o, Expression, "{0:" & Format & "}")
                    If evaledString Is Nothing Then
                        Return String.Empty
                    End If
                    Return evaledString.ToString()
                End If
            Catch ex As System.Web.HttpException
                Throw New System.FormatException()
            End Try
        End Function

        ' Required for giving an expression to Eval in format required
        Private Class DummyEvalContainer
            Public Sub New(ByVal value As Object)
                Me.mValue = value
            End Sub

            Public mValue As Object

            Public ReadOnly Property Value() As Object
                Get
                    Return mValue
                End Get
            End Property
        End Class
    End Class

    ''' <summary>
    ''' Plain text between placeholders; both Eval overloads ignore their argument and only undo
    ''' brace escaping, so "a{{b}}" renders as "a{b}".
    ''' </summary>
    Public Class LiteralFormat
        Implements ITextExpression

        Sub New(ByVal literalText As String)
            Me.LiteralText = literalText
        End Sub

        Private mstrLiteralText As String

        Public Function Eval(ByVal o As Object) As String Implements ITextExpression.Eval
            Return LiteralText.Replace("{{", "{").Replace("}}", "}")
        End Function

        Public Function Eval(ByVal o As System.Collections.Generic.Dictionary(Of String, Object)) As String Implements ITextExpression.Eval
            Return LiteralText.Replace("{{", "{").Replace("}}", "}")
        End Function

        Public Property LiteralText As String
            Get
                Return mstrLiteralText
            End Get
            Private Set(ByVal value As String)
                mstrLiteralText = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Thrown by FormatExpression.Eval; Key holds the leading path segment that matched no
    ''' dictionary entry.
    ''' </summary>
    Public Class StringFormatKeyNotFoundException
        Inherits KeyNotFoundException

        Private mstrKey As String

        Sub New(ByVal pstrKey As String)
            mstrKey = pstrKey
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return mstrKey
            End Get
        End Property

    End Class

    Public Class Tools

        ''' <summary>
        ''' previousIndex is the last character already consumed, starting at -1. Example "Hi
        ''' {Name}!": the start at 3 yields literal "Hi ", the end at 8 yields expression "{Name}",
        ''' and the search from 9 finds no start, so "!" becomes the final literal. Parsing stops
        ''' after the first invalid expression, which stays as the last piece, and evaluating it
        ''' throws.
        ''' </summary>
        Public Shared Function SplitFormat(ByVal format As String) As IEnumerable(Of ITextExpression)
            Dim previousIndex As Integer = -1
            Dim tempIndex As Integer
            Dim results As New List(Of ITextExpression)
            Do
                tempIndex = GetIndexOfExpressionStart(format, previousIndex + 1)
                If tempIndex < 0 Then
                    If previousIndex + 1 < format.Length Then
                        results.Add(New LiteralFormat(format.Substring(previousIndex + 1)))
                    End If
                    Exit Do
                End If
                If tempIndex - previousIndex - 1 > 0 Then
                    results.Add(New LiteralFormat(format.Substring(previousIndex + 1, tempIndex - previousIndex - 1)))
                End If

                Dim currentExpression As FormatExpression
                Dim endOfExpressionIndex As Integer = GetIndexOfExpressionEnd(format, tempIndex + 1)
                ' With no closing brace, the whole remainder becomes one expression, which the
                ' constructor marks invalid unless the remainder ends in a brace.
                If endOfExpressionIndex < 0 Then
                    currentExpression = New FormatExpression(format.Substring(tempIndex))
                    results.Add(currentExpression)
                    If currentExpression.InvalidExpression Then

                        Exit Do
                    End If
                    ' A valid one runs to the end of the string, so nothing follows it.
                    previousIndex = format.Length - 1
                    Continue Do
                End If
                previousIndex = endOfExpressionIndex
                currentExpression = New FormatExpression(format.Substring(tempIndex, endOfExpressionIndex - tempIndex + 1))
                results.Add(currentExpression)
                If currentExpression.InvalidExpression Then

                    Exit Do
                End If
            Loop While tempIndex > -1
            Return results
        End Function

        ''' <summary>
        ''' A "{{" pair is escaped text, so the search resumes two characters on: in "{{x{y}" the
        ''' pair at 0 is skipped and 3 is returned. Returns -1 when no opening brace remains.
        ''' </summary>
        Public Shared Function GetIndexOfExpressionStart(ByVal format As String, ByVal startIndex As Integer) As Integer
            Dim index As Integer = format.IndexOf("{", startIndex)
            If index = -1 Then
                Return index
            End If
            If index + 1 < format.Length AndAlso format(index + 1) = "{" Then
                Return GetIndexOfExpressionStart(format, index + 2)
            End If

            Return index
        End Function

        ''' <summary>
        ''' Counts the braces that follow the first "}" found. If the whole run has even length, it
        ''' is all escaped pairs and the search resumes after it; if odd, the first brace closes. In
        ''' "{a}}}" two braces follow index 2, so 2 is returned and "}}" stays literal. In "{a}}b}"
        ''' one brace follows, so the search resumes at 4 and returns 5.
        ''' </summary>
        Public Shared Function GetIndexOfExpressionEnd(ByVal format As String, ByVal startIndex As Integer) As Integer
            Dim index As Integer = format.IndexOf("}", startIndex)
            If index = -1 Then
                Return index
            End If
            Dim curlyBraceCount As Integer = 0
            For i As Integer = index + 1 To format.Length - 1
                If format(i) <> "}" Then

                    Exit For
                End If
                curlyBraceCount += 1
            Next
            If curlyBraceCount Mod 2 = 1 Then
                Return GetIndexOfExpressionEnd(format, index + curlyBraceCount + 1)
            End If
            Return index
        End Function

    End Class


End Namespace
