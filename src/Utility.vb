Option Explicit On
Option Strict On
Option Infer Off

Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>This Namespace provides all the helper functions</summary>
''' <remarks></remarks>
Public Module Utility

#Region "Variables"

    ''' <summary>Represents a single character Null. This field is read-only.</summary>
    ''' <remarks></remarks>
    Public ReadOnly vbNull As String = System.Convert.ToChar(&H0).ToString()

    ''' <summary>Represents a null string (Nothing). This field is read-only.</summary>
    ''' <remarks></remarks>
    Public ReadOnly vbNullString As String

    ''' <summary>Represents a carriage return character. This field is read-only.</summary>
    ''' <remarks></remarks>
    Public ReadOnly vbCr As String = System.Convert.ToChar(&HD).ToString()

    ''' <summary>
    ''' This is the line feed character. vbCrLf below is built from vbCr and vbLf, and module fields
    ''' initialise in textual order, so those two must stay declared above it. Inside namespace
    ''' PrilaRo these fields are found before the Microsoft.VisualBasic constants of the same names.
    ''' </summary>
    Public ReadOnly vbLf As String = System.Convert.ToChar(&HA).ToString()

    ''' <summary>Represents a linefeed character combination (carriage return + line feed). This field is read-only.</summary>
    ''' <remarks></remarks>
    Public ReadOnly vbCrLf As String = vbCr & vbLf

    ''' <summary>Represents a tab character combination. This field is read-only.</summary>
    ''' <remarks></remarks>
    Public ReadOnly vbTab As String = System.Convert.ToChar(&H9).ToString()

    ''' <summary>A constant for the number of milimeters in an inch</summary>
    ''' <remarks></remarks>
    Public ReadOnly MMInAnInch As Decimal = 25.4D

    ''' <summary>A constant for the number of milimeters in a foot</summary>
    ''' <remarks></remarks>
    Public ReadOnly MMInAFoot As Decimal = 304.8D

    ''' <summary>A constant for the number of centimeters in an inch</summary>
    ''' <remarks></remarks>
    Public ReadOnly CMInAnInch As Decimal = 2.54D

    ''' <summary>A constant for the number of centimeters in a foot</summary>
    ''' <remarks></remarks>
    Public ReadOnly CMInAFoot As Decimal = 30.48D

    ''' <summary>This is an empty DataRow array used in retuns to avoid using Nothing</summary>
    ''' <remarks></remarks>
    Private ReadOnly emptyRows() As DataRow = {}

#End Region '===================================================================================================================

#Region "Conditional Functions"

    ''' <summary>Check an expression and return a value based on the outcome</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="expression">A Boolean value or expression to be evaluated</param>
    ''' <param name="truePart">A value to return if expression is True</param>
    ''' <param name="falsePart">A value to return if expression is False</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IIf(Of T As Class)(ByVal expression As Boolean, ByVal truePart As T, ByVal falsePart As T) As T
        ' IIf is a function, so the caller evaluates both truePart and falsePart before the call,
        ' unlike the If operator. A call that throws or has side effects runs even on the branch
        ' that is not chosen.
        IIf = falsePart
        If expression = True Then
            IIf = truePart
        End If
    End Function

    ''' <summary>Check an expression and return a value based on the outcome</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="expression">A Boolean value or expression to be evaluated</param>
    ''' <param name="truePart">A value to return if expression is True</param>
    ''' <param name="falsePart">A value to return if expression is False</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IIf(Of T As Structure)(ByVal expression As Boolean, ByVal truePart As Nullable(Of T), ByVal falsePart As Nullable(Of T)) As T
        ' If the chosen part is Nothing, the result is the default of T, for example 0 for
        ' Integer. So a missing value cannot be told apart from zero here.
        IIf = Nothing
        If expression = True Then
            If IsNotNothing(truePart) = True Then
                IIf = CType(truePart, T)
            End If
        Else
            If IsNotNothing(falsePart) = True Then
                IIf = CType(falsePart, T)
            End If
        End If
    End Function

    ''' <summary>Check an expression and return a value based on the outcome</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="expression">A Boolean value or expression to be evaluated</param>
    ''' <param name="truePart">A value to return if expression is True</param>
    ''' <param name="falsePart">A value to return if expression is False</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IIf(Of T As Structure)(ByVal expression As Boolean, ByVal truePart As Object, ByVal falsePart As Object) As Nullable(Of T)
        ' If the chosen part is Nothing, the result is an empty Nullable and not the default of T.
        IIf = Nothing
        If expression = True Then
            If IsNotNothing(truePart) = True Then
                IIf = CType(truePart, T)
            End If
        Else
            If IsNotNothing(falsePart) = True Then
                IIf = CType(falsePart, T)
            End If
        End If
    End Function

    ''' <summary>Check an expression and return a value based on the outcome</summary>
    ''' <param name="expression">A Boolean value or expression to be evaluated</param>
    ''' <param name="truePart">A value to return if expression is True</param>
    ''' <param name="falsePart">A value to return if expression is False</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IIf(ByVal expression As Boolean, ByVal truePart As Object, ByVal falsePart As Object) As Object
        ' This overload is chosen when the two parts are not of one shared class type. The result
        ' must be cast by the caller.
        IIf = falsePart
        If expression = True Then
            IIf = truePart
        End If
    End Function

#End Region '===================================================================================================================

#Region "Nothing, Something, and Everything In Between Functions"

    '*** Nothing functions ***
    ''' <summary> Returns true if the value is null or DbNull.Value</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value">The value to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNothing(Of T)(ByVal value As T) As Boolean
        IsNothing = False
        ' For a non-nullable value type T, "Is Nothing" is always False, so 0 or Date.MinValue are
        ' not Nothing here. A Nullable with no value is Nothing.
        If value Is Nothing OrElse TypeOf value Is DBNull Then
            IsNothing = True
        End If
    End Function

    ''' <summary>Returns true if the column value is null or DbNull.Value</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="columnName">The column to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNothing(ByVal dr As DataRow, ByVal columnName As String) As Boolean
        ' A Nothing row short-circuits to True. DataRow.IsNull throws ArgumentException when the
        ' column is not in the table, so callers that are unsure must check Columns.Contains
        ' first.
        IsNothing = IsNothing(dr) OrElse
                    dr.IsNull(columnName) OrElse
                    IsNothing(dr.Item(columnName))
    End Function

    ''' <summary>Returns true if the value is NOT null or DbNull.Value</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value">The value to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNotNothing(Of T)(ByVal value As T) As Boolean
        IsNotNothing = Not IsNothing(value)
    End Function

    ''' <summary>Returns true if the column value is NOT null or DbNull.Value</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="columnName">The column to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNotNothing(ByVal dr As DataRow, ByVal columnName As String) As Boolean
        IsNotNothing = Not IsNothing(dr, columnName)
    End Function

    '*** Something function ***
    ''' <summary>Return True if the value contains any of the following: text, number, date, collection or enumerable items</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value">The value to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsSomething(Of T)(ByVal value As T) As Boolean
        ' Nothing and DBNull are never Something, whatever their type.
        IsSomething = IsNotNothing(value) 'Start with whether or not the value is NOT Null/Nothing

        If IsSomething = True Then 'If it's NOT Null/Nothing then test if value contains something
            ' Strings are kept out of the numeric test, so "0" is Something while Integer 0 or 0D
            ' is not. Any non-string whose text parses to zero is treated as empty.
            If TypeOf value Is String = False AndAlso IsNumeric(value) = True Then 'If numeric then return if the value is <> 0
                IsSomething = Not Convert.ToDecimal(value).Equals(Convert.ToDecimal(0))
            ElseIf TypeOf value Is Date Then 'If it's a Date then return if the value <> the default DateTime
                ' The default Date (Date.MinValue) counts as empty, the same as zero for numbers.
                IsSomething = Not Object.Equals(value, Date.MinValue)
            ElseIf TypeOf value Is ICollection(Of T) Then 'If it's a collection with a Count > 0 then it has something
                IsSomething = CType(value, ICollection(Of T)).Count > 0
            ElseIf TypeOf value Is ICollection Then 'If it's a collection with a Count > 0 then it has something
                IsSomething = CType(value, ICollection).Count > 0
            ElseIf TypeOf value Is IEnumerable(Of T) Then 'If it's Enumerable items then the first item must Move Next
                ' Any and MoveNext start an enumeration, so a lazy query runs up to its first
                ' element just to answer this test.
                IsSomething = CType(value, IEnumerable(Of T)).Any
            ElseIf TypeOf value Is IEnumerable Then 'If it's Enumerable items then the first item must Move Next
                ' String implements the non-generic IEnumerable, so strings are handled here. Any
                ' non-empty string, including one that is only whitespace, is Something.
                IsSomething = CType(value, IEnumerable).GetEnumerator.MoveNext
            Else 'Else if it's a string or some other type that we haven't covered then base on result off the ToString method
                IsSomething = value.ToString.Length > 0
            End If
        End If
    End Function

    ''' <summary>Return True if the column value contains any of the following: text, number, date, collection or enumerable items</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="columnName">The column to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsSomething(ByVal dr As DataRow, ByVal columnName As String) As Boolean
        IsSomething = False
        ' The Nothing test runs first, so DBNull never reaches the generic IsSomething. An unknown
        ' column still throws there.
        If IsNotNothing(dr, columnName) AndAlso IsSomething(dr.Item(columnName)) Then
            IsSomething = True
        End If
    End Function

    '*** Not Something function (Nothing backwards!) ***
    ''' <summary>Returns the exact opposite of the "IsSomething" function. If Nothing is True then everything is False</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value">The value to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNotSomething(Of T)(ByVal value As T) As Boolean
        IsNotSomething = Not IsSomething(value)
    End Function

    ''' <summary>Returns the exact opposite of the "IsSomething" function. If Nothing is True then everything is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="columnName">The column to test</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNotSomething(ByVal dr As DataRow, ByVal columnName As String) As Boolean
        IsNotSomething = Not IsSomething(dr, columnName)
    End Function

    '*** Return Nothing if functions ***
    ''' <summary>Return Nothing value if non-Nothing value1 and value2 are equal</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="value2">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(Of T As Class)(ByVal value1 As T, ByVal value2 As T) As T
        ' For example, NothingIf(x, "") returns Nothing when x is "" and returns x otherwise. Two
        ' Nothing arguments also return Nothing.
        If IsEqual(value1, value2) = False Then
            NothingIf = value1
        Else
            NothingIf = Nothing
        End If
    End Function

    ''' <summary>Return Nothing value if non-Nothing DataRow column value and value are equal</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="dr">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="columnName">Value 2 to compare with value1</param>
    ''' <param name="value">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(Of T As Class)(ByVal dr As DataRow, ByVal columnName As String, ByVal value As T) As T
        NothingIf = Nothing
        If IsEqual(dr, value, columnName) = False AndAlso IsNotNothing(dr, columnName) = True Then
            NothingIf = CType(dr.Item(columnName), T)
        End If
    End Function

    ''' <summary>Return Nothing value if non-Nothing value1 and value2 are equal</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="value2">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(Of T As Structure)(ByVal value1 As Nullable(Of T), ByVal value2 As Nullable(Of T)) As Nullable(Of T)
        ' The result stays Nothing when value1 has no value, even if value2 differs.
        NothingIf = Nothing
        If IsEqual(value1, value2) = False AndAlso
           IsNotNothing(value1) = True Then
            NothingIf = value1
        End If
    End Function

    ''' <summary>Return Nothing value if non-Nothing value1 and value2 are equal</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="value2">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(Of T As Structure)(ByVal value1 As Object, ByVal value2 As Object) As Nullable(Of T)
        NothingIf = Nothing
        If IsEqual(value1, value2) = False AndAlso
           IsNotNothing(value1) = True Then
            NothingIf = CType(value1, T)
        End If
    End Function

    ''' <summary>Return Nothing value if non-Nothing DataRow column value and value are equal</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="dr">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="columnName">Value 2 to compare with value1</param>
    ''' <param name="value">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(Of T As Structure)(ByVal dr As DataRow, ByVal columnName As String, ByVal value As Nullable(Of T)) As Nullable(Of T)
        NothingIf = Nothing
        If IsEqual(dr, value, columnName) = False AndAlso IsNotNothing(dr, columnName) = True Then
            NothingIf = CType(dr.Item(columnName), T)
        End If
    End Function

    ''' <summary>Return Nothing value if non-Nothing value1 and value2 are equal</summary>
    ''' <param name="value1">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="value2">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(ByVal value1 As Object, ByVal value2 As Object) As Object
        ' Two missing values count as equal, so NothingIf(Nothing, Nothing) returns Nothing.
        NothingIf = IIf(IsEqual(value1, value2) = False, value1, Nothing)
    End Function

    ''' <summary>Return Nothing value if non-Nothing DataRow column value and value are equal</summary>
    ''' <param name="dr">Value 1 to compare and return if not equal to value2</param>
    ''' <param name="columnName">Value 2 to compare with value1</param>
    ''' <param name="value">Value 2 to compare with value1</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function NothingIf(ByVal dr As DataRow, ByVal columnName As String, ByVal value As Object) As Object
        ' Both IIf calls are evaluated in full before one is chosen, so dr.Item(columnName) is
        ' read even when the result is Nothing.
        NothingIf = IIf(IsEqual(dr, value, columnName) = False, _
                        IIf(IsNotNothing(dr, columnName) = True, _
                            dr.Item(columnName), Nothing), _
                        Nothing)
    End Function

#End Region ' ==========================================================================================================================================================

#Region "Is Numeric Functions"
    ''' <summary>Return True if the value is numeric</summary>
    ''' <param name="value">Value to test if its numeric</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNumeric(ByVal value As Object) As Boolean
        IsNumeric = IsNumeric(value, 0.0)
    End Function

    ''' <summary>Return True if the value is numeric and pass back the valid DbValue</summary>
    ''' <param name="value">Value to test if its numeric</param>
    ''' <param name="resultValue">The output valid number</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNumeric(ByVal value As Object, ByRef resultValue As Double) As Boolean
        IsNumeric = IsNumeric(value, resultValue, False)
    End Function

    ''' <summary>Return True if the value is numeric and pass back the valid DbValue or the defaultReturnValue</summary>
    ''' <param name="value">Value to test if its numeric</param>
    ''' <param name="resultValue">The output valid number or original value if not numeric</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsNumeric(ByVal value As Object, ByRef resultValue As Double, ByVal defaultReturnValue As Boolean) As Boolean
        ' When value is Nothing or DBNull, resultValue is left as the caller passed it. A failed
        ' parse sets it to 0.
        IsNumeric = defaultReturnValue
        If IsNotNothing(value) Then
            ' NumberStyles.Number with the current culture allows surrounding whitespace, a
            ' leading or trailing sign, thousands separators and a decimal point. It does not
            ' allow currency symbols, parentheses or exponents.
            IsNumeric = Double.TryParse(value.ToString, NumberStyles.Number, NumberFormatInfo.CurrentInfo, resultValue)
        End If
    End Function

    ''' <summary>Return True if the value is a valid integer</summary>
    ''' <param name="value">The output valid integer</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsInteger(ByVal value As Object) As Boolean
        IsInteger = IsInteger(value, 0)
    End Function

    ''' <summary>Return True if the value is a valid integer and pass out the valid integer</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <param name="resultValue">The output valid integer</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsInteger(ByVal value As Object, ByRef resultValue As Integer) As Boolean
        IsInteger = IsInteger(value, resultValue, False)
    End Function

    ''' <summary>Return True if the value is a valid integer and pass out the valid integer or the defaultReturnValue</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <param name="resultValue">The output valid integer</param>
    ''' <param name="defaultReturnValue">The output default integer value if not numeric</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsInteger(ByVal value As Object, ByRef resultValue As Integer, ByVal defaultReturnValue As Boolean) As Boolean
        IsInteger = defaultReturnValue
        Dim x As Integer = 0
        If IsNotNothing(value) Then
            ' NumberStyles.Integer allows only whitespace and a leading sign, so "1,000" and "2.0"
            ' both fail. resultValue is 0 after a failure or a Nothing value.
            IsInteger = Integer.TryParse(value.ToString, NumberStyles.Integer, NumberFormatInfo.CurrentInfo, x)
        End If
        resultValue = x
    End Function

    ''' <summary>Return True if the value is a valid decimal</summary>
    ''' <param name="value">The output valid decimal</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsDecimal(ByVal value As Object) As Boolean
        IsDecimal = IsDecimal(value, 0)
    End Function

    ''' <summary>Return True if the value is a valid decimal and pass out the valid decimal</summary>
    ''' <param name="value">Value to test if it's a valid decimal</param>
    ''' <param name="resultValue">The output valid decimal</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsDecimal(ByVal value As Object, ByRef resultValue As Decimal) As Boolean
        IsDecimal = IsDecimal(value, resultValue, False)
    End Function

    ''' <summary>Return True if the value is a valid decimal and pass out the valid decimal or the defaultReturnValue</summary>
    ''' <param name="value">Value to test if it's a valid decimal</param>
    ''' <param name="resultValue">The output valid decimal or the defaultReturnValue</param>
    ''' <param name="defaultReturnValue">The output default decimal value if not numeric</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsDecimal(ByVal value As Object, ByRef resultValue As Decimal, ByVal defaultReturnValue As Boolean) As Boolean
        IsDecimal = defaultReturnValue
        Dim x As Decimal = 0
        If IsNotNothing(value) Then
            ' Decimal.TryParse uses the same styles as IsNumeric. Text outside the Decimal range
            ' fails and gives 0.
            IsDecimal = Decimal.TryParse(value.ToString, NumberStyles.Number, NumberFormatInfo.CurrentInfo, x)
        End If
        resultValue = x
    End Function

#End Region ' ==========================================================================================================================================================

#Region "Is Valid Functions"
    ''' <summary>Return a boolean whether the value is a valid email address</summary>
    ''' <param name="value">Value to test if it's a valid email address</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidEmail(ByVal value As Object) As Boolean
        IsValidEmail = IsValidEmail(value, False)
    End Function

    ''' <summary>Return a boolean whether the value is a valid email address</summary>
    ''' <param name="value">Value to test if it's a valid email address</param>
    ''' <param name="defaultReturnValue">The output default decimal value to return if not a valid email</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidEmail(ByVal value As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsValidEmail = defaultReturnValue
        If IsNotNothing(value) Then
            ' The whole ToString of the value must match, because the pattern is anchored at both
            ' ends. Nothing or DBNull returns defaultReturnValue without testing.
            IsValidEmail = Regex.IsMatch(value.ToString, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
        End If
    End Function

    ''' <summary>Return a boolean whether the value is a valid decimal</summary>
    ''' <param name="value">Value to test if it's a valid decimal</param>
    ''' <param name="precision">The precision of the decimal to test against</param>
    ''' <param name="scale">The scale of the decimal to test against</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidDecimal(ByVal value As Object, ByVal precision As Integer, ByVal scale As Integer) As Boolean
        IsValidDecimal = IsValidDecimal(value, precision, scale, False)
    End Function

    ''' <summary>Return a boolean whether the value is a valid decimal</summary>
    ''' <param name="value">Value to test if it's a valid decimal</param>
    ''' <param name="precision">The precision of the decimal to test against</param>
    ''' <param name="scale">The scale of the decimal to test against</param>
    ''' <param name="defaultReturnValue">The output default Boolean value if the decimal is not valid</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidDecimal(ByVal value As Object, ByVal precision As Integer, ByVal scale As Integer, ByVal defaultReturnValue As Boolean) As Boolean
        IsValidDecimal = defaultReturnValue
        If IsNotNothing(value) Then
            '                                     1234567890 1234567890.1234567890 .1234567890 0.1234567890 -.1234567890 -0.1234567890
            Dim pattern As String = "(^[0]$)|(^-?\d{0," + (precision - scale).ToString + "}$)|(^-?\d{0," + (precision - scale).ToString + "}\.\d{0," + scale.ToString + "}$)|(^[0]*\.\d{0," + scale.ToString + "}$)"
            IsValidDecimal = Regex.IsMatch(value.ToString, pattern)
        End If
    End Function

    ''' <summary>Return a boolean whether the value is a valid integer</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidInteger(ByVal value As Object) As Boolean
        IsValidInteger = IsValidInteger(value, False)
    End Function

    ''' <summary>Return a boolean whether the value is a valid integer</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <param name="allowNegative">If true then value negative numbers are valid</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidInteger(ByVal value As Object, ByVal allowNegative As Boolean) As Boolean
        IsValidInteger = IsValidInteger(value, allowNegative, False)
    End Function

    ''' <summary>Return a boolean whether the value is a valid integer</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <param name="allowNegative">If true then value negative numbers are valid</param>
    ''' <param name="allowComma">If true then numbers separated with commas are valid</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidInteger(ByVal value As Object, ByVal allowNegative As Boolean, ByVal allowComma As Boolean) As Boolean
        IsValidInteger = IsValidInteger(value, allowNegative, allowComma, False)
    End Function

    ''' <summary>Return a boolean whether the value is a valid integer</summary>
    ''' <param name="value">Value to test if it's a valid integer</param>
    ''' <param name="allowNegative">If true then negative numbers are valid</param>
    ''' <param name="allowComma">If true then numbers separated with commas are valid</param>
    ''' <param name="defaultReturnValue">The output defualt Boolean value if the integer is not valid</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function IsValidInteger(ByVal value As Object, ByVal allowNegative As Boolean, ByVal allowComma As Boolean, ByVal defaultReturnValue As Boolean) As Boolean
        IsValidInteger = defaultReturnValue
        If IsNotNothing(value) Then
            Dim pattern As String
            ' With no flags the pattern is ^\d*$. allowNegative adds an optional leading "-", and
            ' allowComma accepts commas anywhere among the digits, so "1,234" and "1,,2" both
            ' match.
            pattern = "^" + IIf(Of String)(allowNegative, "-?", "").ToString + IIf(Of String)(allowComma, "(\d|,)*", "").ToString + "\d*$"
            IsValidInteger = Regex.IsMatch(value.ToString, pattern)
        End If
    End Function

#End Region ' ==========================================================================================================================================================

#Region "Equality Functions"

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Default return if one of the values is Nothing is False</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Class)(ByVal value1 As T, ByVal value2 As T) As Boolean
        IsEqual = IsEqual(value1, value2, False)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Default output value if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Class)(ByVal value1 As T, ByVal value2 As T, ByVal defaultReturnValue As Boolean) As Boolean
        IsEqual = IsEqual(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing </summary>
    ''' <typeparam name="T">The Type of data value to compare</typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Default output value if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not time and False to compare whole dates and times </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Class)(ByVal value1 As T, ByVal value2 As T, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        IsEqual = defaultReturnValue
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If compareDateOnly = True AndAlso TypeOf CType(value1, Object) Is DateTime AndAlso TypeOf CType(value2, Object) Is DateTime Then
                IsEqual = Date.Equals(CDate(CType(value1, Object)).Date, CDate(CType(value2, Object)).Date)
            Else
                ' The comparison uses T's own Equals. For String this compares content ordinally,
                ' so case differences count.
                IsEqual = value1.Equals(value2)
            End If
        ElseIf IsNothing(value1) = True AndAlso IsNothing(value2) = True Then
            IsEqual = True
        End If
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Default return if one of the values is Nothing is False</summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Structure)(ByVal value1 As Nullable(Of T), ByVal value2 As Nullable(Of T)) As Boolean
        IsEqual = IsEqual(value1, value2, False)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Default output value if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Structure)(ByVal value1 As Nullable(Of T), ByVal value2 As Nullable(Of T), ByVal defaultReturnValue As Boolean) As Boolean
        IsEqual = IsEqual(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing </summary>
    ''' <typeparam name="T">The Type of data value to compare</typeparam>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Default output value if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not time and False to compare whole dates and times </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(Of T As Structure)(ByVal value1 As Nullable(Of T), ByVal value2 As Nullable(Of T), ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        IsEqual = defaultReturnValue
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If compareDateOnly = True AndAlso TypeOf CType(value1.Value, Object) Is DateTime _
                                              AndAlso TypeOf CType(value2.Value, Object) Is DateTime Then
                IsEqual = Date.Equals(CDate(CType(value1.Value, Object)).Date, CDate(CType(value2.Value, Object)).Date)
            Else
                ' Nullable.Equals compares the underlying values once both are known to have one.
                IsEqual = value1.Equals(value2)
            End If
        ElseIf IsNothing(value1) = True AndAlso IsNothing(value2) = True Then
            IsEqual = True
        End If
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal value1 As Object, ByVal value2 As Object) As Boolean
        IsEqual = IsEqual(value1, value2, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is equal to the proposed value, otherwise returns False. Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String) As Boolean
        IsEqual = IsEqual(dr, proposedValue, columnToCompare, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is equal to the proposed value, otherwise returns False. Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean) As Boolean
        IsEqual = IsEqual(dr, proposedValue, columnToCompare, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is equal to the proposed value, otherwise returns False. Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' The proposed value goes in as value1 and the column value as value2. Equality does not
        ' depend on the order, but the comparison overloads use the same order.
        IsEqual = IsEqual(proposedValue, dr(columnToCompare), defaultReturnValue, compareDateOnly)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsEqual = IsEqual(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 equals value2, otherwise returns False. Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' defaultReturnValue only decides the case where exactly one side is Nothing or DBNull.
        IsEqual = defaultReturnValue
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            ' compareDateOnly only matters when both values are DateTime. The comparison then
            ' drops the time of day.
            If compareDateOnly = True AndAlso TypeOf (value1) Is DateTime AndAlso TypeOf (value2) Is DateTime Then
                IsEqual = Date.Equals(CType(value1, Date).Date, CType(value2, Date).Date)
            Else
                ' Object.Equals on boxed values also compares the type. Integer 1 and Decimal 1
                ' are not equal, and neither are "1" and 1, so a DataRow cell must be compared
                ' with a value of the column's own type.
                IsEqual = value1.Equals(value2)
            End If
        ElseIf IsNothing(value1) = True AndAlso IsNothing(value2) = True Then
            IsEqual = True
        End If
    End Function

    ''' <summary>Returns True if value1 is GreaterThan value2, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal value1 As Object, ByVal value2 As Object) As Boolean
        IsGreaterThan = IsGreaterThan(value1, value2, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String) As Boolean
        IsGreaterThan = IsGreaterThan(dr, proposedValue, columnToCompare, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean) As Boolean
        IsGreaterThan = IsGreaterThan(dr, proposedValue, columnToCompare, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' proposedValue is passed as value1, so this returns True when the proposed value is
        ' greater than the column value, not the reverse.
        IsGreaterThan = IsGreaterThan(proposedValue, dr(columnToCompare), defaultReturnValue, compareDateOnly)
    End Function

    ''' <summary>Returns True if value1 is GreaterThan value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsGreaterThan = IsGreaterThan(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 is GreaterThan value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThan(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' Unlike IsEqual, two missing values also return defaultReturnValue, not True.
        IsGreaterThan = defaultReturnValue
        Dim d1 As Double
        Dim d2 As Double
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                If compareDateOnly = True Then
                    IsGreaterThan = Date.Compare(CType(value1, Date).Date, CType(value2, Date).Date) > 0
                Else
                    IsGreaterThan = Date.Compare(CType(value1, Date), CType(value2, Date)) > 0
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso IsNumeric(value2, d2) = True Then
                IsGreaterThan = d1 > d2
            Else
                ' A date against a number, or text that does not parse, gives False here even when
                ' defaultReturnValue is True.
                IsGreaterThan = False
            End If
        End If
    End Function

    ''' <summary>Returns True if value1 is GreaterThanOrEqual to value2, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal value1 As Object, ByVal value2 As Object) As Boolean
        IsGreaterThanOrEqual = IsGreaterThanOrEqual(value1, value2, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String) As Boolean
        IsGreaterThanOrEqual = IsGreaterThanOrEqual(dr, proposedValue, columnToCompare, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean) As Boolean
        IsGreaterThanOrEqual = IsGreaterThanOrEqual(dr, proposedValue, columnToCompare, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is GreaterThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' The proposed value is the left operand, so the test is proposed >= column value.
        IsGreaterThanOrEqual = IsGreaterThanOrEqual(proposedValue, dr(columnToCompare), defaultReturnValue, compareDateOnly)
    End Function

    ''' <summary>Returns True if value1 is GreaterThanOrEqual to value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsGreaterThanOrEqual = IsGreaterThanOrEqual(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 is GreaterThanOrEqual to value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsGreaterThanOrEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        IsGreaterThanOrEqual = defaultReturnValue
        Dim d1 As Double
        Dim d2 As Double
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                If compareDateOnly = True Then
                    IsGreaterThanOrEqual = Date.Compare(CType(value1, Date).Date, CType(value2, Date).Date) >= 0
                Else
                    IsGreaterThanOrEqual = Date.Compare(CType(value1, Date), CType(value2, Date)) >= 0
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso IsNumeric(value2, d2) = True Then
                IsGreaterThanOrEqual = d1 >= d2
            Else
                IsGreaterThanOrEqual = False
            End If
        End If
    End Function

    ''' <summary>Returns True if value1 is LessThan value2, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal value1 As Object, ByVal value2 As Object) As Boolean
        IsLessThan = IsLessThan(value1, value2, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String) As Boolean
        IsLessThan = IsLessThan(dr, proposedValue, columnToCompare, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean) As Boolean
        IsLessThan = IsLessThan(dr, proposedValue, columnToCompare, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThan the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' The proposed value is the left operand, so the test is proposed < column value.
        IsLessThan = IsLessThan(proposedValue, dr(columnToCompare), defaultReturnValue, compareDateOnly)
    End Function

    ''' <summary>Returns True if value1 is LessThan value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsLessThan = IsLessThan(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 is LessThan value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThan(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        IsLessThan = defaultReturnValue
        Dim d1 As Double
        Dim d2 As Double
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                If compareDateOnly = True Then
                    IsLessThan = Date.Compare(CType(value1, Date).Date, CType(value2, Date).Date) < 0
                Else
                    IsLessThan = Date.Compare(CType(value1, Date), CType(value2, Date)) < 0
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso IsNumeric(value2, d2) = True Then
                IsLessThan = d1 < d2
            Else
                IsLessThan = False
            End If
        End If
    End Function

    ''' <summary>Returns True if value1 is LessThanOrEqual to value2, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal value1 As Object, ByVal value2 As Object) As Boolean
        IsLessThanOrEqual = IsLessThanOrEqual(value1, value2, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String) As Boolean
        IsLessThanOrEqual = IsLessThanOrEqual(dr, proposedValue, columnToCompare, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean) As Boolean
        IsLessThanOrEqual = IsLessThanOrEqual(dr, proposedValue, columnToCompare, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if column value in DataRow is LessThanOrEqual to the proposed value, otherwise returns False.  Default return if one of the values is Nothing is False</summary>
    ''' <param name="dr">The DataRow</param>
    ''' <param name="proposedValue">The proposed value to compare to the column value</param>
    ''' <param name="columnToCompare">The column name to compare from the DataRow</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal dr As DataRow, ByVal proposedValue As Object, ByVal columnToCompare As String, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        ' The proposed value is the left operand, so the test is proposed <= column value.
        IsLessThanOrEqual = IsLessThanOrEqual(proposedValue, dr(columnToCompare), defaultReturnValue, compareDateOnly)
    End Function

    ''' <summary>Returns True if value1 is LessThanOrEqual to value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean) As Boolean
        IsLessThanOrEqual = IsLessThanOrEqual(value1, value2, defaultReturnValue, False)
    End Function

    ''' <summary>Returns True if value1 is LessThanOrEqual to value2, otherwise returns False.  Using the defaultReturnValue if one of the values is Nothing</summary>
    ''' <param name="value1">Value 1 to compare</param>
    ''' <param name="value2">Value 2 to compare</param>
    ''' <param name="defaultReturnValue">Value to return if one of the values is Nothing</param>
    ''' <param name="compareDateOnly">Pass True to compare only the dates and not the time and False to compare whole dates and times</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsLessThanOrEqual(ByVal value1 As Object, ByVal value2 As Object, ByVal defaultReturnValue As Boolean, ByVal compareDateOnly As Boolean) As Boolean
        IsLessThanOrEqual = defaultReturnValue
        Dim d1 As Double
        Dim d2 As Double
        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                If compareDateOnly = True Then
                    IsLessThanOrEqual = Date.Compare(CType(value1, Date).Date, CType(value2, Date).Date) <= 0
                Else
                    IsLessThanOrEqual = Date.Compare(CType(value1, Date), CType(value2, Date)) <= 0
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso IsNumeric(value2, d2) = True Then
                IsLessThanOrEqual = d1 <= d2
            Else
                IsLessThanOrEqual = False
            End If
        End If
    End Function

#End Region ' ==========================================================================================================================================================

#Region "Concatenation functions"

    ''' <summary>Concat 2 values together in a String with an optional delimiter. If either one value is Nothing then the other value is returned</summary>
    ''' <param name="value1">The first value to concatenate</param>
    ''' <param name="value2">The second value to concatenate</param>
    ''' <param name="delimiter">The string to use to separate value 1 and value 2</param>
    ''' <returns>The concatenated string</returns>
    ''' <remarks></remarks>
    Public Function Concatenate(ByVal value1 As Object, ByVal value2 As Object, ByVal delimiter As String) As String
        Concatenate = Nothing
        Dim sb As New StringBuilder
        Dim s1 As String = getStringFromObject(value1)
        Dim s2 As String = getStringFromObject(value2)
        ' Empty parts are dropped, and the delimiter only goes between two non-empty parts. For
        ' example, ("A", Nothing, "-") gives "A" and ("A", "B", "-") gives "A-B".
        If Utility.IsSomething(s1) = True Then
            sb.Append(s1)
        End If
        If sb.Length > 0 AndAlso IsSomething(s2) = True Then
            sb.Append(delimiter)
        End If
        If IsSomething(s2) = True Then
            sb.Append(s2)
        End If
        ' When both parts are empty the result is Nothing, not an empty string.
        If sb.Length > 0 Then
            Concatenate = sb.ToString
        End If
    End Function

    ''' <summary>Format a series of address fields into one field for reports</summary>
    ''' <param name="address">The first line of the complete address (usually can include crlf)</param>
    ''' <param name="city">The City</param>
    ''' <param name="provinceState">The State field</param>
    ''' <param name="country">The Country</param>
    ''' <param name="postalCodeZip">The Postal/Zip Code</param>
    ''' <returns>The complete concatenated address</returns>
    ''' <remarks>No empty values or extra spaces are added to the returned string</remarks>
    Public Function FormatAddress(ByVal address As Object, ByVal city As Object, ByVal provinceState As Object,
                                  ByVal country As Object, ByVal postalCodeZip As Object) As String
        Dim sb As New StringBuilder
        Dim a As String = getStringFromObject(address)
        Dim c As String = getStringFromObject(city)
        Dim p As String = getStringFromObject(provinceState)
        Dim ct As String = getStringFromObject(country)
        Dim pc As String = getStringFromObject(postalCodeZip)
        If a.Length > 0 Then
            ' Only CrLf pairs inside the address become ", ". A bare line feed or carriage return
            ' stays in the text.
            sb.Append(a.Replace(vbCrLf, ", "))
        End If
        If sb.Length > 0 Then
            ' A comma follows the address only when a city, province or country follows. The
            ' postal code gets a double space instead.
            If c.Length > 0 OrElse
               p.Length > 0 OrElse
               ct.Length > 0 Then
                sb.Append(", ")
            End If
        End If
        If c.Length > 0 Then
            sb.Append(c)
        End If
        ' The EndsWith check stops a second ", " when the city is empty. For example, address "1
        ' Main St" with province "ON" gives "1 Main St, ON".
        If sb.Length > 0 AndAlso
           sb.ToString.EndsWith(", ") = False Then
            If p.Length > 0 OrElse
               ct.Length > 0 Then
                sb.Append(", ")
            End If
        End If
        If p.Length > 0 Then
            sb.Append(p)
        End If
        If sb.Length > 0 AndAlso
           sb.ToString.EndsWith(", ") = False AndAlso
           ct.Length > 0 Then
            sb.Append(", ")
        End If
        If ct.Length > 0 Then
            sb.Append(ct)
        End If
        If sb.Length > 0 AndAlso
           pc.Length > 0 Then
            ' The postal code is set off by two spaces, not a comma. For example, ("1 Main St",
            ' "Town", "ON", "", "K1A") gives "1 Main St, Town, ON  K1A".
            sb.Append("  ")
        End If
        If pc.Length > 0 Then
            sb.Append(pc)
        End If
        Return sb.ToString
    End Function

    ''' <summary>Format a series of phone contact fields into one field for reports</summary>
    ''' <param name="phone">The phone number</param>
    ''' <param name="fax">The fax number</param>
    ''' <param name="email">The email address</param>
    ''' <returns>The complete concatenated phone/fax/email string</returns>
    ''' <remarks>No empty values or extra spaces are added to the returned string</remarks>
    Public Function FormatPhoneFaxEmail(ByVal phone As Object, ByVal fax As Object, ByVal email As Object) As String
        Dim sb As New StringBuilder
        Dim ph As String = getStringFromObject(phone)
        Dim f As String = getStringFromObject(fax)
        Dim em As String = getStringFromObject(email)
        If ph.Length > 0 Then
            sb.Append("Tel: ").Append(ph)
        End If
        If sb.Length > 0 Then
            If f.Length > 0 OrElse
               em.Length > 0 Then
                sb.Append("  ")
            End If
        End If
        If f.Length > 0 Then
            sb.Append("Fax: ").Append(f)
        End If
        ' The EndsWith check keeps the gap single when fax is empty. For example, phone P and
        ' email E give "Tel: P  Email: E".
        If sb.Length > 0 AndAlso
           sb.ToString.EndsWith("  ") = False AndAlso
           em.Length > 0 Then
            sb.Append("  ")
        End If
        If em.Length > 0 Then
            sb.Append("Email: ").Append(em)
        End If
        Return sb.ToString
    End Function

    ''' <summary>Returns a String value from an object based on whether it is Something or Nothing and if Something attemt to get the column name of potential DataColumn values</summary>
    ''' <param name="value">An object value to be returned as a string</param>
    ''' <returns>A string</returns>
    ''' <remarks></remarks>
    Private Function getStringFromObject(ByVal value As Object) As String
        'Based on if it is Something or Nothing we return empty string
        getStringFromObject = String.Empty
        ' Nothing and DBNull both become an empty string, so callers can test Length without a
        ' null check.
        If IsNotNothing(value) = True Then
            ' A DataColumn gives the column's own ToString text and not any cell value.
            If TypeOf value Is DataColumn = True Then 'Get the column name or empty string if Nothing
                Dim dc As DataColumn = CType(value, DataColumn)
                If IsNotNothing(dc) = True Then
                    getStringFromObject = dc.ToString
                End If
            Else 'Else just use the value
                getStringFromObject = value.ToString
            End If
        End If
    End Function

#End Region ' ==========================================================================================================================================================

#Region "Number to String and String to Number Functions"

    ''' <summary>Convert from an integer to a string (i.e. 123 to "123") for use in concatinating numbers with a dash in between them</summary>
    ''' <param name="value">The number to concatenate</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IntegerToString(ByVal value As Integer) As String
        IntegerToString = value.ToString
    End Function

    ''' <summary>Convert from a string to an integer (i.e. "123" to 123) for use in addition or subtracting number strings on either side of a dash</summary>
    ''' <param name="value">The string to convert</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StringToInteger(ByVal value As String) As Integer
        ' This uses the Visual Basic string-to-Integer conversion, which throws
        ' InvalidCastException for non-numeric text.
        StringToInteger = CType(value, Integer)
    End Function

    ''' <summary>Get the number in words (one through twenty)</summary>
    ''' <param name="value">The number 0 - 20 to return in string format (i.e. 0 = "zero")</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IntegerToWords(ByVal value As Integer) As String
        Dim returnValue As String = Nothing
        Select Case value
            Case 0 : returnValue = "Zero"
            Case 1 : returnValue = "One"
            Case 2 : returnValue = "Two"
            Case 3 : returnValue = "Three"
            Case 4 : returnValue = "Four"
            Case 5 : returnValue = "Five"
            Case 6 : returnValue = "Six"
            Case 7 : returnValue = "Seven"
            Case 8 : returnValue = "Eight"
            Case 9 : returnValue = "Nine"
            Case 10 : returnValue = "Ten"
            Case 11 : returnValue = "Eleven"
            Case 12 : returnValue = "Twelve"
            Case 13 : returnValue = "Thirteen"
            Case 14 : returnValue = "Fourteen"
            Case 15 : returnValue = "Fifteen"
            Case 16 : returnValue = "Sixteen"
            Case 17 : returnValue = "Seventeen"
            Case 18 : returnValue = "Eighteen"
            Case 19 : returnValue = "Nineteen"
            Case 20 : returnValue = "Twenty"
        End Select
        ' Values outside 0 to 20 return Nothing.
        Return returnValue
    End Function

#End Region '===================================================================================================================

#Region "Max and Min functions"

    ''' <summary>Get the lower of 2 values (either can be numeric or date or both; but will return value2 if it is smaller regardless of the data type)</summary>
    ''' <param name="value1">The first value</param>
    ''' <param name="value2">The second value</param>
    ''' <returns>The lower of the 2 values of value2 if there is a semantic difference in the data types</returns>
    ''' <remarks></remarks>
    Public Function Min(ByVal value1 As Object, ByVal value2 As Object) As Object
        ' When both values are missing the result is DBNull.Value, not Nothing.
        Min = System.DBNull.Value
        Dim d1 As Double = 0.0
        Dim d2 As Double = 0.0

        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            ' value1 is the default answer. When the types differ or the text is not numeric,
            ' value1 comes back, and the result is always one of the original objects, never a
            ' parsed Double.
            Min = value1
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                ' The full date and time are compared. On a tie, value1 is kept.
                If Date.Compare(CType(value1, Date), CType(value2, Date)) > 0 Then
                    Min = value2
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso
                   IsNumeric(value2, d2) = True Then
                ' Ties keep value1. For example, Min("10", 10) returns "10".
                If d1 > d2 Then
                    Min = value2
                End If
            End If
        ElseIf IsNothing(value1) = True AndAlso
               IsNotNothing(value2) = True Then
            Min = value2
        ElseIf IsNotNothing(value1) = True AndAlso
               IsNothing(value2) = True Then
            Min = value1
        End If
    End Function

    ''' <summary>Get the bhigher of 2 values (either can be numeric or date or both; but will return value2 if it is smaller regardless of the data type)</summary>
    ''' <param name="value1">The first value</param>
    ''' <param name="value2">The second value</param>
    ''' <returns>The higher of the 2 values of value2 if there is a semantic difference in the data types</returns>
    ''' <remarks></remarks>
    Public Function Max(ByVal value1 As Object, ByVal value2 As Object) As Object
        Max = System.DBNull.Value
        Dim d1 As Double = 0.0
        Dim d2 As Double = 0.0

        If IsNotNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            ' The same rules as Min apply: value1 wins ties and mismatched types, and the original
            ' object is returned.
            Max = value1
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                If Date.Compare(CType(value1, Date), CType(value2, Date)) < 0 Then
                    Max = value2
                End If
            ElseIf IsNumeric(value1, d1) = True AndAlso
                   IsNumeric(value2, d2) = True Then
                If d1 < d2 Then
                    Max = value2
                End If
            End If
        ElseIf IsNothing(value1) = True AndAlso
               IsNotNothing(value2) = True Then
            Max = value2
        ElseIf IsNotNothing(value1) = True AndAlso
               IsNothing(value2) = True Then
            Max = value1
        End If
    End Function

#End Region

#Region "Add function"

    ''' <summary>Add 2 values (either can be numeric or date but both will need to be the same data type for correct addition)</summary>
    ''' <param name="value1">The first value</param>
    ''' <param name="value2">The second value</param>
    ''' <returns>The total of the 2 values or the same data type as the original semantic difference in the data types</returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal value1 As Object, ByVal value2 As Object) As Object
        ' DBNull.Value, not Nothing, comes back when both values are missing or when two present
        ' values are not both numeric or both dates.
        Add = System.DBNull.Value
        Dim d1 As Double = 0.0
        Dim d2 As Double = 0.0

        If IsNotNothing(value1) = True AndAlso
           IsNotNothing(value2) = True Then
            If TypeOf value1 Is DateTime AndAlso TypeOf value2 Is DateTime Then
                Add = CType(value1, Date).AddTicks(CType(value2, Date).Ticks)
            ElseIf IsNumeric(value1, d1) = True AndAlso IsNumeric(value2, d2) = True Then
                ' The numeric result is always a Double, whatever the input types. For example,
                ' Add(2D, 3) returns 5.0 as a Double.
                Add = d1 + d2
            End If
        ElseIf IsNothing(value1) = True AndAlso IsNotNothing(value2) = True Then
            ' When only one value is present, it is returned unchanged and not converted to
            ' Double.
            Add = value2
        ElseIf IsNotNothing(value1) = True AndAlso IsNothing(value2) = True Then
            Add = value1
        End If
    End Function

#End Region

#Region "Rounding Functions"

    ''' <summary>Round to the nearest unit value</summary>
    ''' <param name="value">he decimal number to round</param>
    ''' <returns>A rounded decimal number with the same number of decimal places as passed in</returns>
    ''' <remarks></remarks>
    Public Function Round(ByVal value As Decimal) As Decimal
        Return Round(value, 0)
    End Function

    ''' <summary>Round to the nearest unit value with a defined decimal places to be used when rounding</summary>
    ''' <param name="value">The decimal number to round</param>
    ''' <param name="decimals">The defined decimal places to be used when rounding</param>
    ''' <returns>A rounded decimal number with the same number of decimal places as passed in</returns>
    ''' <remarks></remarks>
    Public Function Round(ByVal value As Decimal, ByVal decimals As Integer) As Decimal
        ' The default is AwayFromZero, so Round(2.5D) = 3 and Round(-2.5D) = -3. Decimal.Round's
        ' own default would give 2 and -2.
        Return Round(value, decimals, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>Round to the nearest unit value with defined decimal places and rounding mode to be used when rounding</summary>
    ''' <param name="value"></param>
    ''' <param name="decimals"></param>
    ''' <param name="mode">The defined rounding mode to be used when rounding</param>
    ''' <returns>A rounded decimal number with the same number of decimal places as passed in</returns>
    ''' <remarks>MidPointRounding.ToEven uses number of trailing decimal places for rounding VB6 style (and rounds 5 to even numbers)</remarks>
    Public Function Round(ByVal value As Decimal, ByVal decimals As Integer, ByVal mode As MidpointRounding) As Decimal
        ' decimals must be from 0 to 28, otherwise Decimal.Round throws
        ' ArgumentOutOfRangeException.
        Return Decimal.Round(value, decimals, mode)
    End Function

    ''' <summary>Round to the nearest unit value with a defined rounding factor stipulation</summary>
    ''' <param name="value">The number to round (also accepts negative numbers)</param>
    ''' <param name="roundFactor">To round to nearest integer (no change in value (no decimal point) if a number from 0 to 9; to round to nearest, ten, hundred, thousand or te-thousand, roundFactor would be "10", "100", "1000", or "10000" respectively; to round to nearest, tenth, hundredth, thousandth or ten-thousandth, roundFactor would be "0.1", "0.01", "0.001" or "0.0001" respectively</param>
    ''' <returns>A rounded decimal number with the same number of decimal places as passed in; for no change in value will return the number as is (maintaining the same number of decimal places)</returns>
    ''' <remarks></remarks>
    Public Function Round(ByVal value As Decimal, ByVal roundFactor As String) As Decimal
        ' A Nothing roundFactor returns 0, the Decimal default, and not value.
        Round = Nothing
        If IsNotNothing(roundFactor) = True Then
            Select Case roundFactor
                Case "10000", "10000.0", "10000.00", "10000.000", "10000.0000"
                    ' For example, Round(1250D, "100") gives 1250 / 100 = 12.5, which rounds away
                    ' from zero to 13, times 100 = 1300.
                    Round = (Round(value / 10000D) * 10000D) 'Nearest ten-thousand
                Case "1000", "1000.0", "1000.00", "1000.000", "1000.0000"
                    Round = (Round(value / 1000D) * 1000D)   'Nearest thousand
                Case "100", "100.0", "100.00", "100.000", "100.0000"
                    Round = (Round(value / 100D) * 100D)     'Nearest hundred
                Case "10", "10.0", "10.00", "10.000", "10.0000"
                    Round = (Round(value / 10D) * 10D)       'Nearest ten
                Case "1", "1.0", "1.00", "1.000", "1.0000"
                    Round = Round(value)                           'Nearest unit
                Case "0.1", "0.10", "0.100", "0.1000"
                    Round = Round(value, 1)                        'Nearest tenth
                Case "0.01", "0.010", "0.0100"
                    Round = Round(value, 2)                        'Nearest hundredth
                ' Only the exact spellings listed above are matched. Any other text returns value
                ' unchanged.
                Case Else
                    Round = value
            End Select
        End If
    End Function

#End Region '===================================================================================================================

#Region "String Array Split Function"

    ''' <summary>Splits a string up into an Array of String values based on the separator passed; by default will not return empty values in the array</summary>
    ''' <param name="value">The string to be split</param>
    ''' <param name="separator">The string value to split on</param>
    ''' <returns>Null (Nothing) if the string does not have a value (or has zero length) otherwise will return the proper Array of string values</returns>
    ''' <remarks></remarks>
    Public Function Split(ByVal value As String, ByVal separator As String) As String()
        Return Split(value, separator, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Splits a string up into an Array of String values based on the separator passed</summary>
    ''' <param name="value">The string to be split</param>
    ''' <param name="separator">The string value to split on</param>
    ''' <param name="splitOptions">Pass StringSplitOptions.RemoveEmptyEntries to return an array without Empty Strings</param>
    ''' <returns>Null (Nothing) if the string does not have a value (or has zero length) otherwise will return the proper Array of string values</returns>
    ''' <remarks></remarks>
    Public Function Split(ByVal value As String, ByVal separator As String, ByVal splitOptions As StringSplitOptions) As String()
        Split = Nothing
        If IsNotNothing(value) = True AndAlso value.Length > 0 Then
            ' A null separator or a lone "," becomes ", ". ToCharArray then makes each character
            ' its own delimiter, so the text splits on commas and on spaces. For example, "a, b,c"
            ' with RemoveEmptyEntries gives {"a", "b", "c"}.
            If IsNothing(separator) = True OrElse separator = "," Then separator = ", "
            Split = value.Split(separator.ToCharArray, splitOptions)
        End If
    End Function

#End Region

#Region "String Format Functions"

    ''' <summary>Convert any value to lower case. This function handles null values</summary>
    ''' <param name="value">The string to be converted to lower case.</param>
    ''' <returns>Null if the value is Null, otherwise returns a String in lower case.</returns>
    ''' <remarks></remarks>
    Public Function Lower(ByVal value As String) As String
        If IsNotNothing(value) = True Then
            ' ToLower uses the current culture. Nothing is returned unchanged.
            value = value.ToLower
        End If
        Return value
    End Function

    ''' <summary>Convert any value to upper case. This function handles null values</summary>
    ''' <param name="value">The string to be converted to upper case.</param>
    ''' <returns>Null if the value is Null, otherwise returns a String in upper case.</returns>
    ''' <remarks></remarks>
    Public Function Upper(ByVal value As String) As String
        If IsNotNothing(value) = True Then
            ' ToUpper uses the current culture. Nothing is returned unchanged.
            value = value.ToUpper
        End If
        Return value
    End Function

    ''' <summary>Remove any non-numeric characters from a value. Ideal for USA postal codes and USA phone numbers.  This function handles null values</summary>
    ''' <param name="value">The string to remove any non-numeric chracters from.</param>
    ''' <returns>Null if the value is Null, otherwise the value without any non-numeric characters.</returns>
    ''' <remarks></remarks>
    Public Function NumericOnly(ByVal value As String) As String
        If IsSomething(value) = True Then
            ' For example, "A1-B2" gives "12", and text with no digits gives "". Nothing or "" is
            ' returned as given.
            value = Regex.Replace(value, "[^\d]", "")
        End If
        Return value
    End Function

    ''' <summary>Get a fractional string version of a non-whole double value (i.e. 1.5 as a double would convert to "1 1/2" as a string)</summary>
    ''' <param name="value">The double value to convert into a string for fractions</param>
    ''' <returns>A string fractional value</returns>
    ''' <remarks></remarks>
    Public Function GetFraction(ByVal value As Double) As String
        Dim returnValue As String = Nothing
        ' Zero returns Nothing and not "0". MillimetersToInches only calls this with inches > 0.
        If value <> 0.0 Then
            Dim returnFraction As String = Nothing
            If Math.Truncate(value) <> value Then 'We only convert to a fraction if there are decimals
                ' The digits after the point become the fraction. For example, 2.75 gives "75", so
                ' the denominator is 100 and the numerator is 75.
                Dim denominator As Integer = CType(Math.Pow(10.0, CType(value.ToString(CultureInfo.InvariantCulture).Split(CChar(".")).GetValue(1), String).Length), Integer)
                Dim numerator As Integer = CType(CType(value.ToString(CultureInfo.InvariantCulture).Split(CChar(".")).GetValue(1), String), Integer)
                'Find the Greatest common divisor
                Dim gcd As Integer = numerator
                Dim y As Integer = denominator
                ' This is Euclid's algorithm, and gcd ends as gcd(numerator, denominator). For 75
                ' and 100 the pairs run (75,100) → (100,75) → (75,25) → (25,0), giving 25, so 2.75
                ' becomes "2 3/4".
                While y <> 0
                    Dim x As Integer = y
                    y = gcd Mod y
                    gcd = x
                End While
                returnFraction = CInt(Math.Truncate(value)) & " " & (numerator / gcd).ToString & "/" & (denominator / gcd).ToString
            Else
                ' A whole number comes back as plain text, for example 3.0 gives "3".
                returnFraction = value.ToString
            End If
            returnValue = returnFraction
        End If
        Return returnValue
    End Function

    ''' <summary>Get a convert a millimeter double value to inches without dashes between feet and inches or feet and inch marks</summary>
    ''' <param name="value">The distance in millimeters to convert to inches</param>
    ''' <returns>A string with the inch value (includes fractional values)</returns>
    ''' <remarks></remarks>
    Public Function MillimetersToInches(ByVal value As Double) As String
        ' The result is rounded to 6 places through Decimal and printed in the current culture.
        ' For example, 12.7 gives "0.5".
        Return Round(CType(value / MMInAnInch, Decimal), 6).ToString
    End Function

    ''' <summary>Get the millimeters converted into inches with fractional values</summary>
    ''' <param name="value">The distance in millimeters to convert to inches</param>
    ''' <param name="includeZeroInches">Whether or not to include a 0 inch length after feet values</param>
    ''' <param name="useDashToSeparateFeetAndInches">When more than 1 foot in length whether or not to separate feet and inches with a dash (false will use a space)</param>
    ''' <param name="includeFeetAndInchMarks">Whether to end with the appropriate symbols for feet and inches</param>
    ''' <returns>A string with the inch value (includes fractional values) formatted appropriately</returns>
    ''' <remarks>Formatting follows standard US feet and inches concatenated string values and fractions (i.e. 1 foot 15 3/16 Inches = 1'-15 3/16")</remarks>
    Public Function MillimetersToInches(ByVal value As Double, ByVal includeZeroInches As Boolean, ByVal useDashToSeparateFeetAndInches As Boolean, _
                                        ByVal includeFeetAndInchMarks As Boolean) As String
        Dim returnValue As New Text.StringBuilder
        If value <> 0 Then
            ' The sign is written once up front and the rest works on the absolute value, so feet
            ' and inches are never negative. For example, -457.2 mm gives -1'-6".
            If value < 0 Then returnValue.Append("-")
            ' Dividing by 25.4 in Double can leave a tiny error. The inches are rounded to 6
            ' places through Decimal before feet are split off, so a length that is a whole number
            ' of inches yields 0 inches and not a long fraction.
            value = CType(Round(CType(Math.Abs(value / MMInAnInch), Decimal), 6), Double)
            ' For example, 457.2 mm is 18 inches, so feet = 1 and inches = 6. With dash and marks
            ' the result is 1'-6", with marks only it is 1'6", and with neither it is 1 6.
            Dim feet As Integer = CType(Math.Truncate(value / 12), Integer)
            If feet > 0 Then
                returnValue.Append(feet)
                If includeFeetAndInchMarks = True Then returnValue.Append("'")
            End If
            Dim inches As Double = value - (feet * 12)
            If feet > 0 Then
                If inches > 0 OrElse includeZeroInches = True Then
                    If useDashToSeparateFeetAndInches Then
                        returnValue.Append("-") 'Dash separating feet and inches
                    ElseIf includeFeetAndInchMarks = False Then
                        returnValue.Append(" ") 'Space separating feet and inches
                    End If
                End If
            End If
            If inches > 0.0 Then
                ' The inches become a fraction. For example, 12.7 mm is 0.5 inch, feet is 0 and
                ' nothing comes before it, so the result is 0 1/2".
                returnValue.Append(GetFraction(inches))
                If includeFeetAndInchMarks = True Then returnValue.Append("""")
            ElseIf includeZeroInches = True Then
                returnValue.Append("0")
                If includeFeetAndInchMarks = True Then returnValue.Append("""")
            End If
        ElseIf includeZeroInches = True Then
            returnValue.Append("0")
            If includeFeetAndInchMarks = True Then returnValue.Append("""")
        End If
        Return returnValue.ToString
    End Function

    ''' <summary>Get a convert a inch double value to millimeters</summary>
    ''' <param name="value">A distance in inches to be converted to millimeters</param>
    ''' <returns>A string value of the inch measurement converted to millimeters</returns>
    ''' <remarks></remarks>
    Public Function InchesToMillimeters(ByVal value As Double) As String
        ' The result is rounded to 6 places through Decimal. For example, 1.5 inches gives "38.1".
        Return Round(CType(value * MMInAnInch, Decimal), 6).ToString
    End Function

#End Region '===================================================================================================================

#Region "Convert 1 File To Another File as Base64"

    ''' <summary>Convert a file from one format to another format using Base 64</summary>
    ''' <param name="sourceFile">The source file needing to be converted into Base 64 format in the target file</param>
    ''' <param name="targetFile">The target file is the final file output into a Base 64 string format</param>
    ''' <remarks></remarks>
    Public Sub CreateBase64File(ByVal sourceFile As String, ByVal targetFile As String)
        Using fsSource As FileStream = New FileStream(sourceFile, FileMode.Open, FileAccess.Read)
            Using fsTarget As FileStream = New FileStream(targetFile, FileMode.Create, FileAccess.Write)
                Using toBase64Trans As ICryptoTransform = New ToBase64Transform
                    Dim bytearrayoutput(toBase64Trans.OutputBlockSize - 1) As Byte
                    Dim bytearrayinput(CInt(fsSource.Length - 1)) As Byte
                    fsSource.Read(bytearrayinput, 0, bytearrayinput.Length) 'Read source file into bytearrayinput
                    Dim inputposition As Integer = 0
                    Dim inputBlockSize As Integer = toBase64Trans.InputBlockSize

                    Do While bytearrayinput.Length - inputposition > inputBlockSize
                        toBase64Trans.TransformBlock(bytearrayinput, inputposition, inputBlockSize, bytearrayoutput, 0)
                        inputposition += inputBlockSize
                        fsTarget.Write(bytearrayoutput, 0, toBase64Trans.OutputBlockSize)
                    Loop

                    bytearrayoutput = toBase64Trans.TransformFinalBlock(bytearrayinput, inputposition, bytearrayinput.Length - inputposition) 'Final block
                    fsTarget.Write(bytearrayoutput, 0, bytearrayoutput.Length)
                End Using
                fsTarget.Close()
            End Using
            fsSource.Close()
        End Using
    End Sub

#End Region '===================================================================================================================

#Region "Trim string functions"

    ''' <summary>Remove the number of characters from the END of a string</summary>
    ''' <param name="value">The original string to trim</param>
    ''' <param name="length">The number of charachers to trim</param>
    ''' <returns>The shortened string based on the original string length minus the number of characters to trim</returns>
    ''' <remarks></remarks>
    Public Function TrimEnd(ByVal value As String, ByVal length As Integer) As String
        If IsSomething(value) AndAlso
           value.Length > length Then
            value = value.Substring(0, value.Length - length)
        End If
        Return value
    End Function

    ''' <summary>Remove the number of characters from the BEGINNING of a string</summary>
    ''' <param name="value">The original string to trim</param>
    ''' <param name="length">The number of charachers to trim</param>
    ''' <returns>The shortened string based on the original string length minus the number of characters to trim</returns>
    ''' <remarks></remarks>
    Public Function TrimStart(ByVal value As String, ByVal length As Integer) As String
        If IsSomething(value) AndAlso
           value.Length > length Then
            value = value.Substring(length)
        End If
        Return value
    End Function

#End Region ' ==========================================================================================================================================================

#Region " Dataset and DataTable methods "

    ''' <summary>
    ''' Return true if selected parameter is one of the values
    ''' </summary>
    ''' <param name="value"></param>
    ''' <param name="values"></param>
    ''' <returns></returns>
    ''' <remarks></remarks><typeparam name="T"></typeparam>
    Public Function IsIn(Of T)(ByVal value As T, ByVal ParamArray values As T()) As Boolean
        'If values contains something then test if the value passed in is contained in the values
        Return IsSomething(values) AndAlso values.Contains(value)
    End Function

#Region "CurrentRows functions"

    Public Function CurrentRows(ByVal dt As DataTable) As DataRow()
        CurrentRows = Nothing
        If IsNotNothing(dt) = True Then
            ' An empty filter and sort with DataViewRowState.CurrentRows leave out Deleted rows
            ' and keep Added, Modified and Unchanged rows.
            CurrentRows = dt.Select("", "", DataViewRowState.CurrentRows)
        Else
            ' A Nothing table gives the shared zero-length array and not Nothing, so callers can
            ' loop or count without a null check.
            CurrentRows = emptyRows
        End If
    End Function

    Public Function CurrentRows(Of T As DataRow)(ByVal dt As DataTable) As T()
        CurrentRows = Nothing
        If IsNotNothing(dt) Then
            CurrentRows = dt.Select("", "", DataViewRowState.CurrentRows).Cast(Of T)().ToArray()
        Else
            ' A Nothing table gives a new empty array of T and not Nothing.
            CurrentRows = New T() {}
        End If
    End Function

    Public Function CurrentRows(ByVal dr() As DataRow) As DataRow()
        CurrentRows = Nothing
        If IsNotNothing(dr) = True Then
            ' These are the same states as DataViewRowState.CurrentRows, so Deleted and Detached
            ' rows are dropped.
            CurrentRows = dr.Where(Function(where) where.RowState = DataRowState.Added _
                                   OrElse where.RowState = DataRowState.Modified _
                                   OrElse where.RowState = DataRowState.Unchanged).ToArray
        Else
            CurrentRows = emptyRows
        End If
    End Function

    Public Function CurrentRows(Of T As DataRow)(ByVal dr() As DataRow) As T()
        CurrentRows = Nothing
        If IsNotNothing(dr) Then
            ' Cast(Of T) throws InvalidCastException if any row is not a T, for example a plain
            ' DataRow when a typed row class is expected.
            CurrentRows = dr.Where(Function(where) where.RowState = DataRowState.Added _
                                   OrElse where.RowState = DataRowState.Modified _
                                   OrElse where.RowState = DataRowState.Unchanged).Cast(Of T)().ToArray()
        Else
            CurrentRows = New T() {}
        End If
    End Function

    Public Function CurrentRowCount(ByVal dt As DataTable) As Integer
        CurrentRowCount = 0
        If IsNotNothing(dt) = True Then
            CurrentRowCount = Utility.CurrentRows(dt).Count
        End If
    End Function

    Public Function CurrentRowCount(ByVal dr() As DataRow) As Integer
        CurrentRowCount = 0
        If IsNotNothing(dr) = True Then
            CurrentRowCount = Utility.CurrentRows(dr).Count
        End If
    End Function

#End Region '===================================================================================================================

    ''' <summary>Read a file into a string - better for larger files</summary>
    ''' <param name="filename">The fully qualified file name to read into a string blob</param>
    ''' <returns>The original file contents of the filename passed as a StringBuilder with the entire value</returns>
    ''' <remarks></remarks>
    Public Function ReadFile(ByVal filename As String) As StringBuilder
        ReadFile = New StringBuilder

        ' Allocate buffer for reading each block of data from file.
        Const readBlockSize As Integer = 1024 * 4 ' Size of each block of data read as chars

        ' With no encoding given, StreamReader reads UTF-8 and switches when it finds a byte order
        ' mark. Disposing it also closes the FileStream.
        Using TextFileStreamSource As New StreamReader(New FileStream(filename, FileMode.Open, FileAccess.Read))
            ' Read the input text file one block of text at a time. The end of the input file is reached 
            ' when TextFileStreamSource.Read(Text, 0, readBlockSize) returns 0, 
            ' which sets BytesRead to 0 (False).
            Dim Text(readBlockSize - 1) As Char
            ' Read returns a count of characters, not bytes, despite the name. Zero means end of
            ' file.
            Dim BytesRead As Integer
            BytesRead = TextFileStreamSource.Read(Text, 0, readBlockSize)
            Do While BytesRead > 0
                ' Append one text block to the result.
                ReadFile.Append(Text, 0, BytesRead)
                ' Read the next block from the input file stream.
                BytesRead = TextFileStreamSource.Read(Text, 0, readBlockSize)
            Loop
        End Using
    End Function

    ''' <summary>Retrieves a value from a DataTable based on the row number passed (1-based)</summary>
    ''' <param name="dt">The DataTable to pull from</param>
    ''' <param name="columnName">The colum name to get the value from</param>
    ''' <param name="rowNumber">The current row to test - passed also as 1-based index</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal dt As DataTable, ByVal columnName As String, ByVal rowNumber As Integer) As String
        Return GetValue(dt, columnName, rowNumber, Nothing)
    End Function

    ''' <summary>Retrieves a value from a DataTable based on the row number passed (1-based) and default value</summary>
    ''' <param name="dt">The DataTable to pull from</param>
    ''' <param name="columnName">The colum name to get the value from</param>
    ''' <param name="rowNumber">The current row to test - passed also as 1-based index</param>
    ''' <param name="defaultValue">The default value to return</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal dt As DataTable, ByVal columnName As String, ByVal rowNumber As Integer, ByVal defaultValue As String) As String
        Return GetValue(dt, columnName, rowNumber, Nothing, Nothing, defaultValue)
    End Function

    ''' <summary>Retrieves a value from a DataTable based on the row number passed (1-based), filter string, sort string and default value</summary>
    ''' <param name="dt">The DataTable to pull from</param>
    ''' <param name="columnName">The colum name to get the value from</param>
    ''' <param name="rowNumber">The current row to test - passed also as 1-based index</param>
    ''' <param name="filter"></param>
    ''' <param name="sort"></param>
    ''' <param name="defaultValue">The default value to return</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal dt As DataTable, ByVal columnName As String, ByVal rowNumber As Integer, ByVal filter As String, ByVal sort As String, ByVal defaultValue As String) As String
        Dim returnValue As String = defaultValue
        If IsNotNothing(dt) = True AndAlso
           dt.Columns.Contains(columnName) = True Then
            ' Only current rows are numbered, so deleted rows do not shift rowNumber. The order
            ' follows sort.
            Dim dr() As DataRow = dt.Select(filter, sort, DataViewRowState.CurrentRows)
            ' rowNumber is 1-based and must be at least 1: 1 reads dr(0). A number past the last
            ' row gives defaultValue.
            If IsSomething(dr) = True AndAlso dr.Count >= rowNumber AndAlso IsNotNothing(dr(rowNumber - 1), columnName) = True Then
                ' The cell is returned as its ToString, so dates and decimals use the current
                ' culture.
                returnValue = dr(rowNumber - 1).Item(columnName).ToString
            End If
        End If
        Return returnValue
    End Function

    ''' <summary>Retrieves a value from a DataRow</summary>
    ''' <param name="dr">The DataRow to pull from</param>
    ''' <param name="columnName">The colum name to get the value from</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal dr As DataRow, ByVal columnName As String) As String
        Return GetValue(dr, columnName, Nothing)
    End Function

    ''' <summary>Retrieves a value from a DataRow based on the column name and defualt value</summary>
    ''' <param name="dr">The DataRow to pull from</param>
    ''' <param name="columnName">The colum name to get the value from</param>
    ''' <param name="defaultValue">The default value to return</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetValue(ByVal dr As DataRow, ByVal columnName As String, ByVal defaultValue As String) As String
        Dim returnValue As String = defaultValue
        ' Columns.Contains is checked before IsNotNothing(dr, columnName), which would otherwise
        ' throw on an unknown column. A missing column gives defaultValue.
        If IsNotNothing(dr) = True AndAlso
           dr.Table.Columns.Contains(columnName) = True AndAlso
           IsNotNothing(dr, columnName) = True Then
            returnValue = dr.Item(columnName).ToString
        End If
        Return returnValue
    End Function

#End Region '===================================================================================================================

#Region "GetEmbeddedResourceAsString"

    ''' <summary>Return the contents of a text embedded resource</summary>
    ''' <param name="name">An embedded resource name</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEmbeddedResourceAsString(ByVal name As String) As String
        GetEmbeddedResourceAsString = Nothing
        ' Manifest names carry the root namespace, so name is the rest, for example
        ' "Folder.File.txt" for "PrilaRo.Folder.File.txt". GetExecutingAssembly is the assembly
        ' that holds this module, not the caller's. An unknown name makes
        ' GetManifestResourceStream return Nothing, and the StreamReader constructor then throws
        ' ArgumentNullException.
        Using stream As Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("PrilaRo." & name)
            Using reader As StreamReader = New StreamReader(stream)
                GetEmbeddedResourceAsString = reader.ReadToEnd()
            End Using
        End Using
    End Function

#End Region '===================================================================================================================
End Module
