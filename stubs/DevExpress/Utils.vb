' A plain stand-in for the DevExpress controls that the forms use, built on Windows Forms: only the
' types and members that the program calls. This file holds the shared appearance, format and
' option types; the appearance and option settings are kept and mostly do nothing.

Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum FormatType
        None
        Numeric
    End Enum

    Public Enum WordWrap
        [Default]
        NoWrap
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property WordWrap As WordWrap
    End Class

    ''' <summary>Colours, font and image that a control or a part of it is drawn with.</summary>
    Public Class AppearanceObject
        Public Property Font As Font
        Public Property ForeColor As Color = Color.Empty
        Public Property BackColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Image As Image
        Public Property FontStyleDelta As FontStyle
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    ''' <summary>How a column's values are turned into text: FormatString applied to numbers or dates.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""

        Public Function GetDisplayText(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If FormatType <> FormatType.None AndAlso FormatString <> "" AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            End If
            Return value.ToString()
        End Function
    End Class

End Namespace

Namespace DevExpress.Internal
    ''' <summary>Reads the rows and fields of any list a control is bound to (DataTable, DataView, lists).</summary>
    Friend NotInheritable Class BoundList
        Private Sub New()
        End Sub

        Public Shared Function Rows(dataSource As Object) As IList
            If dataSource Is Nothing Then Return New Object() {}
            Return ListBindingHelper.GetList(dataSource)
        End Function

        Public Shared Function Value(list As IList, row As Integer, field As String) As Object
            If list Is Nothing OrElse row < 0 OrElse row >= list.Count OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Dim prop As PropertyDescriptor = ListBindingHelper.GetListItemProperties(list).Find(field, True)
            If prop Is Nothing Then Return Nothing
            Return prop.GetValue(list(row))
        End Function

        Private Shared ReadOnly Decoded As New Runtime.CompilerServices.ConditionalWeakTable(Of Byte(), Image)

        ''' <summary>An image held in a field, as an Image or as the bytes of one (decoded once).</summary>
        Public Shared Function AsImage(value As Object) As Image
            If TypeOf value Is Image Then Return DirectCast(value, Image)
            Dim bytes = TryCast(value, Byte())
            If bytes Is Nothing OrElse bytes.Length = 0 Then Return Nothing
            Return Decoded.GetValue(bytes, AddressOf Decode)
        End Function

        Private Shared Function Decode(bytes As Byte()) As Image
            Try
                Return Image.FromStream(New IO.MemoryStream(bytes))
            Catch ex As ArgumentException
                Return Nothing
            End Try
        End Function
    End Class
End Namespace
