Imports System.ComponentModel
Imports System.Globalization

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' One value of a property, with its sub-values. The value is kept as given and read in the
    ''' kind that the property's type asks for.
    ''' </summary>
    <Serializable()> Public Class ItemValue
        ''' <summary>
        ''' Set by the list this value is added to; a sub-value's list passes Nothing here and sets
        ''' m_Parent instead, so only root values hold the property directly.
        ''' </summary>
        Friend m_ItemProperty As ItemProperty
        Friend m_Parent As ItemValue
        ''' <summary>
        ''' The value as stored, which may be text, a colour, a date, a number or Nothing; the
        ''' Value... properties convert it on each read.
        ''' </summary>
        Private m_Value As Object
        Private ReadOnly m_Children As ItemValue_List

        Public Sub New()
            ' The children list has no property and this value as its parent, so every sub-value
            ' added to it gets m_Parent = Me.
            m_Children = New ItemValue_List(Nothing, Me)
        End Sub

        Public Sub New(ByVal value As Object)
            Me.New()
            m_Value = value
        End Sub

        Public ReadOnly Property ItemProperty() As ItemProperty
            Get
                ' Sub-values climb the parent chain to the root's property. A value in no list
                ' yields Nothing, which PropertyType reads as Text.
                If m_Parent IsNot Nothing Then Return m_Parent.ItemProperty
                Return m_ItemProperty
            End Get
        End Property

        Public ReadOnly Property Children() As ItemValue_List
            Get
                Return m_Children
            End Get
        End Property

        ''' <summary>
        ''' The value in the kind of its property: a colour, a number, a date or text. Text given for
        ''' a colour, number or date property is read as one.
        ''' </summary>
        <TypeConverter(GetType(ValueConverter))> Public Property Value() As Object
            Get
                Select Case PropertyType()
                    Case ItemPropertyTypes.Color : Return ValueColor
                    Case ItemPropertyTypes.Integer : Return ValueInteger
                    Case ItemPropertyTypes.Decimal, ItemPropertyTypes.Currency : Return ValueDouble
                    Case ItemPropertyTypes.DateTime : Return ValueData
                    Case Else : Return ValueToString()
                End Select
            End Get
            Set(ByVal value As Object)
                m_Value = value
                ' Text given to a non-Text property is converted at once by storing what the
                ' getter returns. For example, "12.6" on an Integer property, in a culture with a
                ' point as decimal mark, is stored as the Integer 13. Text that cannot be read
                ' becomes 0, ARGB 0 or the default date. Values that are not text are stored
                ' unconverted.
                If TypeOf value Is String AndAlso PropertyType() <> ItemPropertyTypes.Text Then m_Value = Me.Value
            End Set
        End Property

        Public ReadOnly Property ValueDouble() As Double
            Get
                Dim d As Double
                If TypeOf m_Value Is String Then
                    ' A failed parse leaves d at 0. NumberStyles.Any lets the current culture's
                    ' group separators, currency symbol and exponent through.
                    Double.TryParse(DirectCast(m_Value, String), NumberStyles.Any, CultureInfo.CurrentCulture, d)
                ElseIf TypeOf m_Value Is IConvertible AndAlso Not TypeOf m_Value Is Date Then
                    d = Convert.ToDouble(m_Value)
                End If
                Return d
            End Get
        End Property

        ''' <summary>
        ''' A colour as packed ARGB, any other value rounded.
        ''' </summary>
        Public ReadOnly Property ValueInteger() As Integer
            Get
                If TypeOf m_Value Is Color Then Return DirectCast(m_Value, Color).ToArgb
                ' The value is clamped before CInt, so large numbers give Integer.MaxValue instead
                ' of overflowing. Math.Round rounds halves to even, so 2.5 gives 2 and 3.5 gives
                ' 4.
                Return CInt(Math.Max(Integer.MinValue, Math.Min(Integer.MaxValue, Math.Round(ValueDouble))))
            End Get
        End Property

        Public ReadOnly Property ValueColor() As Color
            Get
                If TypeOf m_Value Is Color Then Return DirectCast(m_Value, Color)
                If TypeOf m_Value Is String Then
                    Try
                        ' Accepts HTML notation such as #FF0000 or a colour name. Text that
                        ' FromHtml rejects falls through to the number path below.
                        Return ColorTranslator.FromHtml(DirectCast(m_Value, String))
                    Catch ex As Exception
                    End Try
                End If
                ' Numbers are read as packed ARGB, so -16777216 is opaque black. Text that is
                ' neither a colour nor a number gives ARGB 0.
                Return Color.FromArgb(ValueInteger)
            End Get
        End Property

        Public ReadOnly Property ValueData() As DateTime
            Get
                If TypeOf m_Value Is Date Then Return DirectCast(m_Value, Date)
                Dim d As Date
                ' Parsed with the current culture. A failed parse, a number or Nothing all give
                ' the default DateTime.
                If TypeOf m_Value Is String Then Date.TryParse(DirectCast(m_Value, String), d)
                Return d
            End Get
        End Property

        Public Function ValueToString() As String
            Select Case PropertyType()
                Case ItemPropertyTypes.Color
                    Dim c As Color = ValueColor
                    ' Named colours print by name, for example "Red"; others print in HTML
                    ' notation.
                    If c.IsNamedColor Then Return c.Name
                    Return ColorTranslator.ToHtml(c)
                Case ItemPropertyTypes.DateTime
                    Return ValueData.ToShortDateString
            End Select
            ' Other kinds print the stored value as it is, so a Double 12.6 given directly to an
            ' Integer property shows as 12.6 while Value returns 13.
            If m_Value Is Nothing Then Return ""
            Return Convert.ToString(m_Value)
        End Function

        Public Overrides Function ToString() As String
            Return ValueToString()
        End Function

        ''' <summary>
        ''' Shows the value in the property grid as its text and takes text back.
        ''' </summary>
        Private Class ValueConverter
            Inherits TypeConverter

            Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
                Return sourceType Is GetType(String)
            End Function
            Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
                ' Text passes through unchanged, and the Value setter then parses it for the
                ' property's type.
                Return value
            End Function
            Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
                ' Uses the owning value's text rather than the object passed in, so colours and
                ' dates show as ValueToString formats them.
                If context IsNot Nothing AndAlso TypeOf context.Instance Is ItemValue Then Return DirectCast(context.Instance, ItemValue).ValueToString
                Return MyBase.ConvertTo(context, culture, value, destinationType)
            End Function
        End Class

        Private Function PropertyType() As ItemPropertyTypes
            If ItemProperty Is Nothing Then Return ItemPropertyTypes.Text
            Return ItemProperty.Type
        End Function
    End Class
End Namespace
