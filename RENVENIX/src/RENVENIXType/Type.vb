' Conversion helpers that turn text and database field values into .NET values with fixed defaults
' for missing input, test whether text converts to a named type, merge two value types into one
' that can hold both, and map a .NET type to an SQL column type name. Every member is shared and
' keeps no state, so they can be called in any order. ValTip and DetTipCmp recognise the same
' seven full type names: System.String, Boolean, Int32, Int64, Single, Double and DateTime.
Namespace RENVENIXType

Public Class Type
    ' funzioni per la conversione di tipo vb 

    Public Shared Function Atoi(ByRef str As String) As Integer

        If IsNothing(str) OrElse str = String.Empty Then
            Return 0
        End If
        Return CType(str, Integer)

    End Function

    ''' <summary>
    ''' Maps Nothing and empty text to Nothing and returns any other string unchanged, so the result
    ''' is never an empty string. Whitespace such as " " is not String.Empty and is returned as is.
    ''' </summary>
    Public Shared Function AtoDBa(ByRef str As String) As String

        If IsNothing(str) OrElse str = String.Empty Then
            Return Nothing
        End If
        Return str

    End Function

    ''' <summary>
    ''' Field values that are Nothing or DBNull read as False. Other values go through CType, so a
    ''' value with no Boolean conversion throws instead of returning False.
    ''' </summary>
    Public Shared Function DBbtob(ByRef obj As Object) As Boolean

        If IsNothing(obj) OrElse IsDBNull(obj) Then
            Return False
        End If
        Return CType(obj, Boolean)

    End Function

    ''' <summary>
    ''' Follows the same pattern as DBbtob, with 0 as the default for Nothing or DBNull.
    ''' </summary>
    Public Shared Function DBitoi(ByRef obj As Object) As Integer

        If IsNothing(obj) OrElse IsDBNull(obj) Then
            Return 0
        End If
        Return CType(obj, Integer)

    End Function

    ''' <summary>
    ''' Nothing or DBNull give Nothing rather than an empty string, so the result still needs a
    ''' check before it is used as text.
    ''' </summary>
    Public Shared Function DBatoa(ByRef str As Object) As String

        If IsNothing(str) OrElse IsDBNull(str) Then
            Return Nothing
        End If
        Return CType(str, String)

    End Function

    ''' <summary>
    ''' Returns True when val converts to the type whose full name is in tip, by attempting the VB
    ''' conversion and catching any exception; the converted value in tipVal is discarded. A name
    ''' outside the seven listed returns False at once. Examples: ("12", "System.Int32") gives True,
    ''' ("abc", "System.Int32") gives False, and ("1.5", "System.Int32") gives True because the
    ''' integer conversion rounds.
    ''' </summary>
    Public Shared Function ValTip(ByVal val As String, ByVal tip As String) As Boolean
        Dim tipVal As Object
        Dim returnValue As Boolean

        Select Case tip
            ' Converting a String to String cannot fail, so this case returns True for any val.
            Case "System.String"          ' String
                Try
                    tipVal = CType(val, System.String)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case "System.Boolean"         ' Boolean
                Try
                    tipVal = CType(val, Boolean)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case "System.Int32"           ' Integer 
                Try
                    tipVal = CType(val, Integer)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case "System.Int64"           ' long 
                Try
                    tipVal = CType(val, Long)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case "System.Single"           ' single 
                Try
                    tipVal = CType(val, Single)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case "System.Double"          ' double 
                Try
                    tipVal = CType(val, Double)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            ' CType to Date follows the current culture's date format, so the same text can pass
            ' on one machine and fail on another.
            Case "System.DateTime"        '  DateTime
                Try
                    tipVal = CType(val, Date)
                    returnValue = True
                Catch Ex As Exception
                    returnValue = False
                End Try

            Case Else
                Return False
        End Select
        Return returnValue
    End Function

    ''' <summary>
    ''' Returns a type among the seven known ones that can hold values of both oldtip and newtip, so
    ''' calling it once per value, with the previous result as oldtip, settles a column's type. A
    ''' Nothing oldtip yields newtip. Once oldtip is set, newtip must not be Nothing, since its
    ''' ToString is called. Trace: Int32 then Int64 gives Int64, then Single gives Double, then
    ''' Boolean gives String.
    ''' </summary>
    Public Shared Function DetTipCmp( _
            ByVal oldtip As System.Type, _
            ByVal newtip As System.Type) As System.Type

        If IsNothing(oldtip) Then Return newtip

        ' String on either side wins. Or evaluates both sides, so newtip is read here even when
        ' oldtip is already String.
        If (oldtip.ToString.Equals("System.String") Or _
            newtip.ToString.Equals("System.String")) Then
            Return System.Type.GetType("System.String")
        End If

        ' Boolean, and DateTime below, stay themselves only when paired with the same type; with
        ' any other known type they become String.
        If oldtip.ToString.Equals("System.Boolean") Then
            If newtip.ToString.Equals("System.Boolean") Then
                Return oldtip
            ElseIf newtip.ToString.Equals("System.Int32") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Int64") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Single") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Double") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return System.Type.GetType("System.String")
            End If
        ElseIf oldtip.ToString.Equals("System.Int32") Then
            If newtip.ToString.Equals("System.Boolean") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Int32") Then
                Return newtip
            ElseIf newtip.ToString.Equals("System.Int64") Then
                Return newtip
            ElseIf newtip.ToString.Equals("System.Single") Then
                Return newtip
            ElseIf newtip.ToString.Equals("System.Double") Then
                Return newtip
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return System.Type.GetType("System.String")
            End If
        ElseIf oldtip.ToString.Equals("System.Int64") Then
            If newtip.ToString.Equals("System.Boolean") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Int32") Then
                Return oldtip
            ElseIf newtip.ToString.Equals("System.Int64") Then
                Return oldtip
            ElseIf newtip.ToString.Equals("System.Single") Then
                ' Int64 with Single becomes Double, the same as Single with Int64 further down, so
                ' swapping the arguments never changes the result for known types.
                Return System.Type.GetType("System.Double")
            ElseIf newtip.ToString.Equals("System.Double") Then
                Return newtip
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return System.Type.GetType("System.String")
            End If
        ElseIf oldtip.ToString.Equals("System.Single") Then
            If newtip.ToString.Equals("System.Boolean") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Int32") Then
                Return System.Type.GetType("System.Single")
            ElseIf newtip.ToString.Equals("System.Int64") Then
                Return System.Type.GetType("System.Double")
            ElseIf newtip.ToString.Equals("System.Single") Then
                Return System.Type.GetType("System.Single")
            ElseIf newtip.ToString.Equals("System.Double") Then
                Return System.Type.GetType("System.Double")
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return System.Type.GetType("System.String")
            End If
        ElseIf oldtip.ToString.Equals("System.Double") Then
            If newtip.ToString.Equals("System.Boolean") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.Int32") Or _
                newtip.ToString.Equals("System.Int64") Or _
                newtip.ToString.Equals("System.Single") Or _
                newtip.ToString.Equals("System.Double") Then
                Return System.Type.GetType("System.Double")
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return System.Type.GetType("System.String")
            End If
        ElseIf oldtip.ToString.Equals("System.DateTime") Then
            If newtip.ToString.Equals("System.Boolean") Or _
                newtip.ToString.Equals("System.Int32") Or _
                newtip.ToString.Equals("System.Int64") Or _
                newtip.ToString.Equals("System.Single") Or _
                newtip.ToString.Equals("System.Double") Then
                Return System.Type.GetType("System.String")
            ElseIf newtip.ToString.Equals("System.DateTime") Then
                Return oldtip
            End If
        End If

        ' Reached only when one side is outside the seven known types, such as Int16 or Decimal.
        Return Nothing

    End Function

    ''' <summary>
    ''' Matches on the short Name, not the full name. Int16 and Int32 both give INTEGER, DateTime
    ''' gives DATE, and String or any unlisted type gives TEXT. tip must not be Nothing, since its
    ''' Name is read.
    ''' </summary>
    Public Shared Function getPGTyp(ByRef tip As System.Type) As String
        Select Case tip.Name
            Case "Boolean"
                Return "BOOLEAN"
            Case "Int64"
                Return "BIGINT"
            Case "Integer"
                Return "INTEGER"
            Case "Int32"
                Return "INTEGER"
            Case "Int16"
                Return "INTEGER"
            Case "Single"
                Return "REAL"
            Case "Double"
                Return "DOUBLE PRECISION"
            Case "DateTime"
                Return "DATE"
            Case "String"
                Return "TEXT"
            Case Else
                Return "TEXT"
        End Select
    End Function

End Class
End Namespace
