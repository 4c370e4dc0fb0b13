' Converts between enum constants and their text forms. It parses a name without regard to case,
' finds a constant by its Description attribute or its field name, and reads a constant's
' description, falling back to its name. Both lookups reflect over the enum type's public fields
' and read any DescriptionAttribute found on them.
Imports System
Imports System.ComponentModel

Public Class EnumEx
    Public Shared Function GetEnumParse(ByVal _Type As Type, ByVal _Value As String) As Object
        ' The final True makes the parse ignore case, so "red" and "RED" give the same constant;
        ' text that matches nothing makes Enum.Parse throw.
        Return [Enum].Parse(_Type, _Value, True)
    End Function

    Public Shared Function GetEnumValue(ByVal _Type As Type, ByVal _Description As String) As Object
        Dim LOC_FieldInfo() As System.Reflection.FieldInfo
        Dim LOC_DescriptionAttributes As DescriptionAttribute()
        Dim LOC_Field As System.Reflection.FieldInfo

        LOC_FieldInfo = _Type.GetFields

        For Each LOC_Field In LOC_FieldInfo
            LOC_DescriptionAttributes = DirectCast(LOC_Field.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

            ' For each field the Description is tested before the name, and fields are tried in
            ' declaration order, so the first field whose description or name equals the text
            ' wins.
            If ((LOC_DescriptionAttributes.Length > 0) AndAlso (LOC_DescriptionAttributes(0).Description = _Description)) Then
                ' For a static enum constant GetValue ignores its argument, so passing the name
                ' still returns the constant.
                Return LOC_Field.GetValue(LOC_Field.Name)
            Else
                If LOC_Field.Name = _Description Then Return LOC_Field.GetValue(LOC_Field.Name)
            End If
        Next

        ' Text that matches no description and no name gives Nothing rather than an exception.
        Return Nothing
    End Function

    Public Shared Function GetEnumDescription(ByVal _EnumConstant As [Enum]) As String
        Dim LOC_FieldInfo As Reflection.FieldInfo
        Dim LOC_Attributes() As DescriptionAttribute

        ' The field is found by the name ToString gives, so only a value equal to one declared
        ' constant resolves to a field.
        LOC_FieldInfo = _EnumConstant.GetType().GetField(_EnumConstant.ToString())
        LOC_Attributes = DirectCast(LOC_FieldInfo.GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

        If LOC_Attributes.Length > 0 Then
            Return LOC_Attributes(0).Description
        Else
            Return _EnumConstant.ToString()
        End If
    End Function


End Class
