' Stand-in for the ComponentOne numeric text box C1.Win.C1Input.C1TextBox, which is not to be had.
' A TextBox whose Value converts its text to DataType in the current culture and shows a set value
' in the display format; it carries only the members that Form1.Designer sets.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1Input

    Public Enum FormatTypeEnum
        GeneralNumber
        [Integer]
        StandardNumber
    End Enum

    <Flags()> Public Enum FormatInfoInheritFlags
        None = 0
        CustomFormat = 1
        NullText = 2
        EmptyAsNull = 4
        TrimStart = 8
        TrimEnd = 16
    End Enum

    <Flags()> Public Enum NumericInputKeyFlags
        None = 0
        F9 = 1
        Plus = 2
        [Decimal] = 4
        X = 8
    End Enum

    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property Inherit As FormatInfoInheritFlags
    End Class

    Public Class ErrorInfo
        Public Property ShowErrorMessage As Boolean = True
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property DataType As Type = GetType(String)
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public ReadOnly Property ErrorInfo As New ErrorInfo
        Public Property EmptyAsNull As Boolean
        Public Property NumericInputKeys As NumericInputKeyFlags

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The text converted to DataType in the current culture, DBNull.Value when the
        ''' text is empty; a set value is shown in the display format.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Value As Object
            Get
                If Text.Trim() = "" Then Return DBNull.Value
                Return Convert.ChangeType(Double.Parse(Text, NumberStyles.Number, CultureInfo.CurrentCulture), DataType, CultureInfo.CurrentCulture)
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then
                    Text = ""
                    Return
                End If
                Dim number As Double = Convert.ToDouble(value, CultureInfo.CurrentCulture)
                Select Case DisplayFormat.FormatType
                    Case FormatTypeEnum.Integer
                        Text = number.ToString("0", CultureInfo.CurrentCulture)
                    Case FormatTypeEnum.StandardNumber
                        Text = number.ToString("N2", CultureInfo.CurrentCulture)
                    Case Else
                        Text = number.ToString(CultureInfo.CurrentCulture)
                End Select
            End Set
        End Property
    End Class
End Namespace
