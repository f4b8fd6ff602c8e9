Option Explicit On 

Imports System
Imports System.Globalization
Imports System.ComponentModel

''' <summary>
''' Converts a PasswordLength to and from "min, max" text, e.g. Min 6 and Max 12 give "6, 12".
''' </summary>
Friend Class PasswordLengthConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function CanConvertFrom(ByVal context _
                                             As ITypeDescriptorContext, _
        ByVal sourceType As System.Type) As Boolean

        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    ' This method overrides ConvertFrom. After
    ' checking to make sure the value is being 
    ' converted from a string, the method
    ' converts a string to a PasswordLength by
    ' parsing the string.
    Public Overrides Function ConvertFrom(ByVal context _
                                           As ITypeDescriptorContext, _
      ByVal culture As CultureInfo, ByVal value As Object) As Object

        If TypeOf value Is String Then
            Try

                Dim s As String
                Dim parts() As String

                s = Trim(CType(value, String))
                parts = Split(s, ",")
                If Not IsNothing(parts) Then
                    Dim length As New PasswordLength()
                    If Not IsNothing(parts(0)) Then length.Min = CInt(parts(0))
                    ' Text without a comma has no second element, so this index fails and is
                    ' reported below. Elements after the second are ignored, so "6, 12, 20" gives
                    ' 6 and 12. Min is not checked against Max.
                    If Not IsNothing(parts(1)) Then length.Max = CInt(parts(1))
                    Return length
                End If

            Catch eT As Exception

                ' Any failure, including empty or non-numeric parts, becomes this
                ' ArgumentException; the original exception is not kept.
                Throw New ArgumentException( _
                     "Can not convert '" & CStr(value) & "' to type PasswordLength")
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    ' This method overrides ConvertTo. After
    ' checking that the value being 
    ' converted is a PasswordLength and that the type being converted
    ' to is string, the method converts a 
    ' PasswordLength to a string
    Public Overrides Function ConvertTo( _
        ByVal context As ITypeDescriptorContext, _
          ByVal culture As CultureInfo, ByVal value As Object, _
            ByVal destinationType As System.Type) As Object

        If destinationType Is GetType(String) Then
            If TypeOf value Is PasswordLength Then
                Dim length As PasswordLength = _
                CType(value, PasswordLength)

                ' This comma-and-space format is what ConvertFrom splits back; culture is not
                ' used.
                Return length.Min & ", " & length.Max

            End If
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function


    Public Overrides Function CanConvertTo(ByVal context _
                              As ITypeDescriptorContext, _
      ByVal destinationType As System.Type) As Boolean

        ' String targets are left to the base converter.
        If destinationType Is GetType(PasswordLength) Then

            Return True

        End If

        Return MyBase.CanConvertTo(context, destinationType)

    End Function
End Class
