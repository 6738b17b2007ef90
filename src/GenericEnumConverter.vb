#Region "Option Statements"

Option Strict On
Option Explicit On

#End Region

#Region "Imports Statements"

Imports System
Imports System.ComponentModel
Imports System.Text
Imports System.Globalization

#End Region

''' <summary>
''' Converts enum values to readable text and back. For example, SENSOR_MISSING becomes "Sensor
''' Missing", and text is turned back into a value by upper casing it and making its spaces
''' underscores.
''' </summary>
Public Class GenericEnumConverter
    'Derive a new enum converter class from the original .NET Framework Class
    Inherits EnumConverter

#Region "Declarations"

    'Declare a class level variable to contain an instance 
    'of the enum type the converter is supposed to convert to and from
    Private moEnumType As Type

#End Region

    Public Sub New(ByVal poEnumType As Type)

        'Call the initialiser of the original enum converter type
        MyBase.New(poEnumType)

        'Set the general method of the code to the one 
        'passed in by the user during design time
        moEnumType = poEnumType

    End Sub

    Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
        'If the general purpose enum we used is requested to convert to
        'Just return True
        If destinationType.Equals(moEnumType) Then
            Return True
        End If
        'else call the original CanConvertTo function of EnumConverter
        Return MyBase.CanConvertTo(context, destinationType)
    End Function

    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

        'If a string is requested to convert from
        'Just return True
        If sourceType.Equals(GetType(String)) Then
            Return True
        End If
        'else call the original CanConvertFrom function of EnumConverter
        Return MyBase.CanConvertFrom(context, sourceType)

    End Function

    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object

        'Try to get the destination type        
        Try
            'If the destination type is the general purpose enum 
            'pass that result
            If destinationType.Equals(moEnumType) Then
                ' The value must be text here. A value of another type fails the cast and goes to
                ' the base conversion.
                Return StringToEnum(CType(value, String))
            End If
            'If we want to convert back to String
            '(i.e. design time where we need to generate code)
            'Then return the string
            If destinationType.Equals(GetType(String)) Then
                Return EnumToString(value)
            End If
        Catch e As Exception
            'Errors will occur gracefully be sent back to the default 
            'EnumConverter class implementation
        End Try
        'Return the default conversion
        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object

        'Try converting the input into our general purpose enum 
        'and return the new value
        Try

            'If the source type is string then convert it in our 
            'general purpose enum
            If value.GetType().Equals(GetType(String)) Then
                Return StringToEnum(CStr(value))
            End If
            'If we wand to convert back to text in a design time environment
            'Send it back as text
            If value.GetType().Equals(moEnumType) Then
                Return EnumToString(value)
            End If

        Catch e As Exception
            'Errors will gracefully be sent back to the default 
            'EnumConverter class implementation
        End Try
        'return the default conversion
        Return MyBase.ConvertFrom(context, culture, value)

    End Function

    Private Function EnumToString(ByVal poSource As Object) As String

        'Get the name of what we have in our enum at 
        'the moment as a string by calling the enum class function
        Dim sOriginal As String = [Enum].GetName(moEnumType, poSource)

        'Create a string builder and build the new name ap
        Dim oNewString As New StringBuilder()
        Dim acOriginal As Char() = sOriginal.ToCharArray()
        Dim i As Integer
        For i = 0 To sOriginal.Length - 1
            ' The first character is upper cased and the rest lower cased. An underscore becomes a
            ' space and the character after it is upper cased, so SENSOR_END_OF_LIFE gives "Sensor
            ' End Of Life".
            If i = 0 Then
                oNewString.Append(acOriginal(i).ToString().ToUpper())
            Else
                Select Case acOriginal(i)
                    Case "_"c
                        acOriginal(i) = " "c
                        oNewString.Append(acOriginal(i))
                        ' This skips the character just appended, so the loop does not add it
                        ' again in lower case.
                        i += 1
                        If i < acOriginal.Length Then oNewString.Append(acOriginal(i).ToString().ToUpper())
                        Exit Select
                    Case Else
                        oNewString.Append(acOriginal(i).ToString().ToLower())
                        Exit Select
                End Select

            End If
        Next

        'Return the new constructed text
        Return oNewString.ToString()

    End Function

    Private Function StringToEnum(ByVal psSource As String) As Object

        'Upper case the text and turn its spaces back into underscores
        Dim sName As String = psSource.Replace(" ", "_").ToUpperInvariant()

        'Check if the generated result is a valid enum name
        If [Enum].IsDefined(moEnumType, sName) Then

            'Convert the data back into enum value corresponding 
            'to the same name in the original enum
            Return [Enum].Parse(moEnumType, sName)

        End If

        'Handle error condition in here 
        'if the program reaches at this point     
        Throw New Exception("Can't work it out, I give up!")

    End Function

End Class
