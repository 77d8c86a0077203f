' Stand-in for the ComponentOne C1Input controls (C1TextBox, C1DateEdit), which are not available
' here: only the members this program uses.

Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1Input

    ''' <summary>
    ''' The kinds of format a FormatInfo applies. The numbers are chosen so that the raw values the
    ''' designers wrote land on what their controls need: 6 sits on Double amounts (shown with
    ''' thousands separators and two decimals), 10 on the edit format of Double fields for counts
    ''' and the instalment (the number as typed, no grouping, decimals kept) and 18 on date fields.
    ''' A value of 0 means "not set": the control's own FormatType is used instead.
    ''' </summary>
    Public Enum FormatTypeEnum
        ''' <summary>A whole number without separators: 12.</summary>
        [Integer] = 4
        ''' <summary>Thousands separators and two decimals: 1.234,56.</summary>
        StandardNumber = 6
        ''' <summary>The number as it is, no grouping: 1234,56.</summary>
        GeneralNumber = 10
        ''' <summary>The short date of the current culture: 31.12.2024.</summary>
        ShortDate = 18
    End Enum

    ''' <summary>
    ''' Which settings a FormatInfo takes from its control. Only stored. The designers write the
    ''' raw values 220 (all five flags) and 156 (all but TrimStart, on a field that sets TrimStart
    ''' itself), which these numbers reproduce.
    ''' </summary>
    <Flags()>
    Public Enum FormatInfoInheritFlags
        CustomFormat = 4
        NullText = 8
        EmptyAsNull = 16
        TrimStart = 64
        TrimEnd = 128
    End Enum

    ''' <summary>
    ''' Keys with a special meaning in numeric fields. Only stored. The designers write the raw
    ''' value 232, which is all four flags.
    ''' </summary>
    <Flags()>
    Public Enum NumericInputKeyFlags
        F9 = 8
        Minus = 32
        Plus = 64
        X = 128
    End Enum

    ''' <summary>
    ''' How a value is turned into text, for display (control not focused) or for editing.
    ''' </summary>
    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property Inherit As FormatInfoInheritFlags = CType(220, FormatInfoInheritFlags)
        ''' <summary>Leading blanks are removed when the text is read back. Blanks are always
        ''' removed from numbers and dates, so this matters for text fields only.</summary>
        Public Property TrimStart As Boolean
    End Class

    ''' <summary>
    ''' Whether a text that cannot be read as the control's DataType is reported with a message
    ''' box. Either way the control goes back to its last valid value.
    ''' </summary>
    Public Class ErrorInfo
        Public Property ShowErrorMessage As Boolean = True
    End Class

    ''' <summary>
    ''' Texts of the drop-down calendar's buttons ("&amp;Clear:&amp;Löschen" pairs). Only stored.
    ''' </summary>
    Public Class UIStrings
        Public Property Content As String()
    End Class

    ''' <summary>
    ''' The drop-down calendar of a C1DateEdit. Only its UIStrings are kept; there is no drop-down.
    ''' </summary>
    Public Class DropDownCalendar
        Private ReadOnly _uiStrings As New UIStrings()

        Public ReadOnly Property UIStrings As UIStrings
            Get
                Return _uiStrings
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A TextBox holding a typed Value. Setting Value shows it with DisplayFormat; on focus the
    ''' text switches to EditFormat; when focus leaves, the text is read back into Value (current
    ''' culture: "1.234,56" is 1234.56, "31.12.2024" a date) and shown with DisplayFormat again.
    ''' ValueChanged is raised whenever Value changes, from code or from typing. Setting Text from
    ''' code also sets Value. An empty text is DBNull.Value when EmptyAsNull is set, otherwise
    ''' Nothing ("" for a String DataType).
    ''' </summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Event ValueChanged As EventHandler

        Private ReadOnly _displayFormat As New FormatInfo()
        Private ReadOnly _editFormat As New FormatInfo()
        Private ReadOnly _errorInfo As New ErrorInfo()
        Private _dataType As Type = GetType(String)
        Private _formatType As FormatTypeEnum
        Private _value As Object
        Private _emptyAsNull As Boolean
        Private _numericInputKeys As NumericInputKeyFlags

        ' _typed: the text was typed and not read back yet. _settingText: the control itself is
        ' writing Text. _hasFocus, _leaveSeen, _lostSeen: focus leaves through both Leave and
        ' LostFocus, in either order, and the text switches to DisplayFormat only after the later
        ' of the two, so handlers of both see the text as it was edited.
        Private _typed As Boolean
        Private _settingText As Boolean
        Private _hasFocus As Boolean
        Private _leaveSeen As Boolean
        Private _lostSeen As Boolean
        Private _initializing As Boolean

        Public Property Value As Object
            Get
                If _typed Then
                    Dim parsed As Object = Nothing
                    If TryParseText(Text, parsed) Then Return parsed
                End If
                If IsEmpty(_value) Then Return EmptyValue()
                Return _value
            End Get
            Set(value As Object)
                _typed = False
                StoreValue(ConvertValue(value))
                ShowValue()
            End Set
        End Property

        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                If value Is Nothing Then value = GetType(String)
                _dataType = value
                _value = ConvertValue(_value)
                ShowValue()
            End Set
        End Property

        Public ReadOnly Property DisplayFormat As FormatInfo
            Get
                Return _displayFormat
            End Get
        End Property

        Public ReadOnly Property EditFormat As FormatInfo
            Get
                Return _editFormat
            End Get
        End Property

        ''' <summary>The format used by DisplayFormat and EditFormat when their own FormatType is
        ''' not set.</summary>
        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(value As FormatTypeEnum)
                _formatType = value
                ShowValue()
            End Set
        End Property

        Public Property EmptyAsNull As Boolean
            Get
                Return _emptyAsNull
            End Get
            Set(value As Boolean)
                _emptyAsNull = value
            End Set
        End Property

        Public ReadOnly Property ErrorInfo As ErrorInfo
            Get
                Return _errorInfo
            End Get
        End Property

        ''' <summary>Only stored: the keys type as ordinary characters.</summary>
        Public Property NumericInputKeys As NumericInputKeyFlags
            Get
                Return _numericInputKeys
            End Get
            Set(value As NumericInputKeyFlags)
                _numericInputKeys = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            ShowValue()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            _hasFocus = True
            _leaveSeen = False
            _lostSeen = False
            If Not _typed Then
                Dim before As String = Text
                ShowValue()
                If Text <> before Then SelectAll()
            End If
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            ReadBack()
            MyBase.OnLeave(e)
            _leaveSeen = True
            If _lostSeen Then FinishLeaving()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            _hasFocus = False
            ReadBack()
            MyBase.OnLostFocus(e)
            _lostSeen = True
            If _leaveSeen Then FinishLeaving()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _settingText Then
                If _hasFocus Then
                    ' Typing: read back when focus leaves.
                    _typed = True
                Else
                    ' Text set from code: it becomes the value at once, the text stays as written.
                    Dim parsed As Object = Nothing
                    If Not TryParseText(Text, parsed) Then parsed = Text
                    _typed = False
                    StoreValue(parsed)
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub

        ''' <summary>Reads a typed text back into Value. A text that is not a valid value puts the
        ''' last valid value back.</summary>
        Private Sub ReadBack()
            If Not _typed Then Return
            _typed = False
            Dim parsed As Object = Nothing
            If TryParseText(Text, parsed) Then
                StoreValue(parsed)
            Else
                Dim wrong As String = Text
                ShowValue()
                If _errorInfo.ShowErrorMessage Then
                    MessageBox.Show("""" & wrong & """ ist kein gültiger Wert.", Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End Sub

        Private Sub FinishLeaving()
            _leaveSeen = False
            _lostSeen = False
            ReadBack()
            ShowValue()
        End Sub

        Private Sub StoreValue(newValue As Object)
            Dim changed As Boolean = Not SameValue(_value, newValue)
            _value = newValue
            If changed AndAlso Not _initializing Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowValue()
            If _typed Then Return
            Dim format As FormatInfo = If(_hasFocus, _editFormat, _displayFormat)
            Dim newText As String = FormatValue(_value, format)
            If newText = Text Then Return
            _settingText = True
            Try
                Text = newText
            Finally
                _settingText = False
            End Try
        End Sub

        Private Function FormatValue(v As Object, format As FormatInfo) As String
            If IsEmpty(v) Then Return ""
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            Dim kind As FormatTypeEnum = format.FormatType
            If kind = 0 Then kind = _formatType
            If TypeOf v Is Date Then
                Dim d As Date = CDate(v)
                If kind = FormatTypeEnum.ShortDate OrElse d.TimeOfDay = TimeSpan.Zero Then Return d.ToString("d", culture)
                Return d.ToString(culture)
            End If
            If IsNumber(v) Then
                Dim number As IFormattable = CType(v, IFormattable)
                Select Case kind
                    Case FormatTypeEnum.StandardNumber
                        Return number.ToString("N2", culture)
                    Case FormatTypeEnum.Integer
                        Return number.ToString("0", culture)
                    Case Else
                        Return number.ToString("G", culture)
                End Select
            End If
            Return Convert.ToString(v, culture)
        End Function

        ''' <summary>Reads text as the DataType in the current culture. Empty text gives the empty
        ''' value.</summary>
        Private Function TryParseText(text As String, ByRef result As Object) As Boolean
            Dim culture As CultureInfo = CultureInfo.CurrentCulture
            If text Is Nothing Then text = ""
            If _dataType Is GetType(String) Then
                If _displayFormat.TrimStart OrElse _editFormat.TrimStart Then text = text.TrimStart()
                If text = "" Then
                    result = EmptyValue()
                Else
                    result = text
                End If
                Return True
            End If
            Dim t As String = text.Trim()
            If t = "" Then
                result = EmptyValue()
                Return True
            End If
            If _dataType Is GetType(Date) Then
                Dim d As Date
                If Date.TryParse(t, culture, DateTimeStyles.None, d) Then
                    result = d
                    Return True
                End If
                Return False
            End If
            If _dataType Is GetType(Decimal) Then
                Dim m As Decimal
                If Decimal.TryParse(t, NumberStyles.Number, culture, m) Then
                    result = m
                    Return True
                End If
                Return False
            End If
            If IsNumberType(_dataType) Then
                Dim x As Double
                If Double.TryParse(t, NumberStyles.Number Or NumberStyles.AllowExponent, culture, x) Then
                    result = Convert.ChangeType(x, _dataType, culture)
                    Return True
                End If
                Return False
            End If
            Try
                result = Convert.ChangeType(t, _dataType, culture)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Converts a value given from code to the DataType. A string is read like typed
        ''' text; anything that cannot be converted is kept as given.</summary>
        Private Function ConvertValue(v As Object) As Object
            If IsEmpty(v) Then Return Nothing
            If TypeOf v Is String Then
                Dim parsed As Object = Nothing
                If TryParseText(CStr(v), parsed) Then Return parsed
                Return v
            End If
            If _dataType.IsInstanceOfType(v) Then Return v
            Try
                Return Convert.ChangeType(v, _dataType, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return v
            End Try
        End Function

        Private Function EmptyValue() As Object
            If _emptyAsNull Then Return DBNull.Value
            If _dataType Is GetType(String) Then Return ""
            Return Nothing
        End Function

        Private Shared Function IsEmpty(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return True
            Return TypeOf v Is String AndAlso CStr(v) = ""
        End Function

        Private Shared Function SameValue(a As Object, b As Object) As Boolean
            If IsEmpty(a) OrElse IsEmpty(b) Then Return IsEmpty(a) AndAlso IsEmpty(b)
            Return a.Equals(b)
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Return v IsNot Nothing AndAlso IsNumberType(v.GetType())
        End Function

        Private Shared Function IsNumberType(t As Type) As Boolean
            Return t Is GetType(Double) OrElse t Is GetType(Single) OrElse t Is GetType(Decimal) OrElse
                t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Short) OrElse t Is GetType(Byte)
        End Function
    End Class

    ''' <summary>
    ''' A C1TextBox for dates: DataType Date, shown as a short date (31.12.2024). Value also takes a
    ''' date text such as "31.12.2024". There is no drop-down calendar.
    ''' </summary>
    Public Class C1DateEdit
        Inherits C1TextBox

        Private ReadOnly _calendar As New DropDownCalendar()

        Public Sub New()
            DataType = GetType(Date)
            FormatType = FormatTypeEnum.ShortDate
        End Sub

        Public ReadOnly Property Calendar As DropDownCalendar
            Get
                Return _calendar
            End Get
        End Property
    End Class

End Namespace
