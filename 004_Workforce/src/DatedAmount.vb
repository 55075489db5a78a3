' Pairs a date with a decimal amount. A nested converter lets the designer serializer rebuild an
' instance as a call to the (Date, Decimal) constructor, by returning an InstanceDescriptor.
Imports System.ComponentModel

<TypeConverter(GetType(DatedAmount.DatedAmountConverter))> _
Friend NotInheritable Class DatedAmount
    ''' <summary>
    ''' Now is evaluated when each instance is created, so a default instance carries its own
    ''' creation time.
    ''' </summary>
    Private dateValue As Date = Now()
    Private amountValue As Decimal = 0

    Public Sub New()
    End Sub

    Public Sub New(ByVal adate As Date, ByVal amount As Decimal)
        dateValue = adate
        amountValue = amount
    End Sub

    Public Function GetDate() As Date
        Return dateValue
    End Function

    Public Sub SetDate(ByVal adate As Date)
        dateValue = adate
    End Sub

    Public Function GetAmount() As Decimal
        Return amountValue
    End Function

    Public Sub SetAmount(ByVal amount As Decimal)
        amountValue = amount
    End Sub

    ''' <summary>
    ''' Formats as the amount, a comma, then the short date for the current culture, for example
    ''' "12.5, " followed by the date.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return amountValue.ToString & ", " & dateValue.ToShortDateString
    End Function

    Friend NotInheritable Class DatedAmountConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                               ByVal destType As System.Type) As Boolean
            ' InstanceDescriptor is the only destination added here; any other type is left to the
            ' base converter.
            If destType Is GetType(Global.System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
                Return True
            End If
            Return MyBase.CanConvertTo(context, destType)
        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                            ByVal culture As System.Globalization.CultureInfo, _
                                            ByVal value As Object, _
                                            ByVal destType As System.Type) As Object
            If destType Is GetType(Global.System.ComponentModel.Design.Serialization.InstanceDescriptor) Then
                ' CType throws if value is not a DatedAmount.
                Dim k As DatedAmount = CType(value, DatedAmount)
                Dim types() As Type = {GetType(Date), GetType(Decimal)}
                ' The constructor is found by the exact signature (Date, Decimal). If that
                ' constructor's parameters change, ctor becomes Nothing.
                Dim ctor As System.Reflection.ConstructorInfo = GetType(DatedAmount).GetConstructor(types)
                ' The order of the values must match the order of the types above: date first,
                ' then amount.
                Dim values() As Object = {k.dateValue, k.GetAmount()}
                ' Passing False marks the descriptor as not complete, so the constructor call
                ' alone isn't taken as a full description of the object.
                Return New Global.System.ComponentModel.Design.Serialization.InstanceDescriptor(ctor, values, False)

            End If
            Return MyBase.ConvertTo(context, culture, value, destType)
        End Function
    End Class
End Class
