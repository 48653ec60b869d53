' Fills a ComboBox from enum values as key/text pairs. The Type overload gathers the values and
' can sort them by name. The Array overload skips members marked Browsable(False), shows each
' member's DescriptionAttribute text, and binds the list with Key as the value member.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports WebMovilAdmin.Controles

Namespace Extensions
Public Module ComboBoxExtensions

    <Extension>
    Public Function CargaDesdeEnum(combo As ComboBox, valores As Type, Optional ordenar As Boolean = False, Optional valueAsString As Boolean = False) As ComboBox
        Dim values As Array = [Enum].GetValues(valores)

        If ordenar Then
            ' Sorting the names array with the values array as the item array reorders the values
            ' alphabetically by member name. For example, names {B, A} with values {0, 1} become
            ' values {1, 0}.
            System.Array.Sort([Enum].GetNames(valores), values)
        End If

        Return CargaDesdeEnum(combo, values, ordenar, valueAsString)
    End Function

    <Extension>
    Public Function CargaDesdeEnum(combo As ComboBox, enumArray As Array, Optional ordenar As Boolean = False, Optional valueAsString As Boolean = False) As ComboBox
        Dim lista As New List(Of KeyValuePair(Of Object, String))

        For Each p As [Enum] In enumArray
            If (CheckBrowsable(p)) Then
                ' With valueAsString the key is the member name, so SelectedValue is a String
                ' rather than the enum value.
                If valueAsString Then
                    lista.Add(New KeyValuePair(Of Object, String)(p.ToString(), GetEnumString(p)))
                Else
                    lista.Add(New KeyValuePair(Of Object, String)(p, GetEnumString(p)))
                End If
            End If
        Next

        combo.DataSource = lista
        combo.DisplayMember = "Value"
        combo.ValueMember = "Key"

        Return combo
    End Function

    Public Function CheckBrowsable(value As [Enum]) As Boolean
        Dim attributes() As BrowsableAttribute = DirectCast(value.GetType().GetField(value.ToString()).GetCustomAttributes(GetType(BrowsableAttribute), False), BrowsableAttribute())
        If (Not (attributes) Is Nothing AndAlso attributes.Length > 0) Then
            Return attributes(0).Browsable
        Else
            Return True
        End If
    End Function

    Public Function GetEnumString(value As [Enum]) As String
        Dim descriptionAttributes() As DescriptionAttribute = DirectCast(value.GetType().GetField(value.ToString()).GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

        ' When no description is given, the member name is shown as the text.
        If Not (descriptionAttributes) Is Nothing AndAlso descriptionAttributes.Length > 0 Then
            Return descriptionAttributes(0).Description
        Else
            Return value.ToString()
        End If
    End Function

End Module
End Namespace
