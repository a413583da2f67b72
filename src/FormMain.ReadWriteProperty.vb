' Reads or writes one named property of an element object through late binding, so element
' settings can be turned into strings and set back from strings. A type of 1 reads and returns the
' property as a string; any other type writes value and then falls through to the final return of
' "NO_READ", which is also what an unrecognised name gives. Points and sizes use the form "X|Y|",
' booleans and enums use their ToString names, and Items joins its entries with "|", so a string
' that was read can be passed back in to write the same value.
Partial Public Class FormMain
    Inherits Form

    ''' <summary>
    ''' Members are resolved at run time on ElementClass, so a property the element lacks raises an
    ''' error only when its branch is reached. Prop names are compared case-sensitively, and the
    ''' branches are tried in order with the first match winning.
    ''' </summary>
    Private Function ReadWriteProperty(ByVal type As Integer, ByVal prop As String, ByVal ElementClass As Object, Optional ByVal value As String = Nothing) As String
        If prop = "name" Then
            If type = 1 Then Return ElementClass.name Else ElementClass.name = value
        ElseIf prop = "text" Then
            If type = 1 Then Return ElementClass.text Else ElementClass.text = value
        ElseIf prop = "texture" Then
            If type = 1 Then Return ElementClass.texture Else ElementClass.texture = value
        ElseIf prop = "point" Then
            If type = 1 Then
                ' For a point of (10, 20) this gives "10|20|". The trailing "|" makes Split on
                ' write yield three parts, and only the first two are used.
                Return ElementClass.point.X & "|" & ElementClass.point.Y & "|"
            Else
                Dim S() As String = value.Split("|"c)
                ' CInt fails on a non-numeric part, and a value with fewer than two parts fails on
                ' S(1).
                ElementClass.point = New Point(CInt(S(0)), CInt(S(1)))
            End If
        ElseIf prop = "size" Then
            If type = 1 Then
                Return ElementClass.size.Width & "|" & ElementClass.size.Height & "|"
            Else
                Dim S() As String = value.Split("|"c)
                ElementClass.size = New Size(CInt(S(0)), CInt(S(1)))
            End If
        ElseIf prop = "TextColor" Then
            ' The string is assigned as it is, and any conversion is done by late binding against
            ' the element's property type.
            If type = 1 Then Return ElementClass.TextColor Else ElementClass.TextColor = value
        ElseIf prop = "TextFont" Then
            If type = 1 Then Return ElementClass.TextFont Else ElementClass.TextFont = value
        ElseIf prop = "TextPosition" Then
            If type = 1 Then
                Return ElementClass.TextPosition.X & "|" & ElementClass.TextPosition.Y & "|"
            Else
                Dim S() As String = value.Split("|"c)
                ElementClass.TextPosition = New Point(CInt(S(0)), CInt(S(1)))
            End If
        ElseIf prop = "TextAlign" Then
            If type = 1 Then
                ' The enum name is returned, for example "MiddleCenter", which the write branch
                ' below matches exactly.
                Return (ElementClass.TextAlign).ToString
            Else
                Dim talign As ContentAlignment
                ' HorizontalAlignment names such as "Center" match nothing in this chain. That
                ' does no harm for SEditBox, because talign is not used for it.
                If value = "TopLeft" Then talign = ContentAlignment.TopLeft _
                   Else If value = "TopCenter" Then talign = ContentAlignment.TopCenter _
                   Else If value = "TopRight" Then talign = ContentAlignment.TopRight _
                   Else If value = "MiddleLeft" Then talign = ContentAlignment.MiddleLeft _
                   Else If value = "MiddleRight" Then talign = ContentAlignment.MiddleRight _
                   Else If value = "MiddleCenter" Then talign = ContentAlignment.MiddleCenter _
                   Else If value = "BottomLeft" Then talign = ContentAlignment.BottomLeft _
                   Else If value = "BottomCenter" Then talign = ContentAlignment.BottomCenter _
                   Else If value = "BottomRight" Then talign = ContentAlignment.BottomRight
                ' SEditBox elements take the HorizontalAlignment name they were saved with, and
                ' every other element takes the ContentAlignment. Names must match exactly and are
                ' case-sensitive. An unmatched name leaves talign at its default value of 0.
                ElementClass.TextAlign = If(ElementClass.ClassName = "SEditBox", [Enum].Parse(GetType(HorizontalAlignment), value), CObj(talign))
            End If
        ElseIf prop = "callbacks" Then
            If type = 1 Then Return ElementClass.callbacks Else ElementClass.callbacks = value
        ElseIf prop = "ItemHeight" Then
            ' ItemHeight is assigned the string and relies on late-bound conversion, so a
            ' non-numeric value fails at run time.
            If type = 1 Then Return ElementClass.ItemHeight Else ElementClass.ItemHeight = value
        ElseIf prop = "stretch" Then
            ' Booleans round-trip through their ToString names, "True" or "False", which CBool
            ' reads back.
            If type = 1 Then Return ElementClass.stretch.ToString Else ElementClass.stretch = CBool(value)
        ElseIf prop = "light_anim" Then
            ' Unlike the la_ flags that follow, light_anim is assigned the raw string without
            ' CBool.
            If type = 1 Then Return ElementClass.light_anim.ToString Else ElementClass.light_anim = value
        ElseIf prop = "la_alpha" Then
            If type = 1 Then Return ElementClass.la_alpha.ToString Else ElementClass.la_alpha = CBool(value)
        ElseIf prop = "la_texture" Then
            If type = 1 Then Return ElementClass.la_texture.ToString Else ElementClass.la_texture = CBool(value)
        ElseIf prop = "la_text" Then
            If type = 1 Then Return ElementClass.la_text.ToString Else ElementClass.la_text = CBool(value)
        ElseIf prop = "la_cyclic" Then
            If type = 1 Then Return ElementClass.la_cyclic.ToString Else ElementClass.la_cyclic = CBool(value)
        ElseIf prop = "soundclick" Then
            If type = 1 Then Return ElementClass.soundclick Else ElementClass.soundclick = value
        ElseIf prop = "soundenter" Then
            If type = 1 Then Return ElementClass.soundenter Else ElementClass.soundenter = value
        ElseIf prop = "pagename" Then
            If type = 1 Then Return ElementClass.pagename Else ElementClass.pagename = value
        ElseIf prop = "IsFloat" Then
            If type = 1 Then Return ElementClass.IsFloat.ToString Else ElementClass.IsFloat = CBool(value)
        ElseIf prop = "min" Or prop = "track_min" Then
            ' Both saved names, "min" and "track_min", map to the same Minimum property, and the
            ' same holds for the max names below.
            If type = 1 Then Return ElementClass.Minimum Else ElementClass.Minimum = value
        ElseIf prop = "max" Or prop = "track_max" Then
            If type = 1 Then Return ElementClass.Maximum Else ElementClass.Maximum = value
        ElseIf prop = "horz" Then
            If type = 1 Then
                Return ElementClass.ProgressOrientation.ToString
            Else
                ' Only the exact text "Horisontal" selects horizontal; any other value, including
                ' other casing, becomes Vertical. IIf returns Object, which late binding assigns
                ' to the enum property.
                ElementClass.ProgressOrientation = IIf(value = "Horisontal", _
                UserProgressBar.OrientationEnum.Horisontal, _
               UserProgressBar.OrientationEnum.Vertical)
            End If
        ElseIf prop = "pos" Then
            If type = 1 Then Return ElementClass.ProgressValue Else ElementClass.ProgressValue = CInt(value)
        ElseIf prop = "step" Then
            ' The value is saved with "." whatever the culture, "," being turned into "." on read,
            ' and Val reads "." in any culture. For example, "0.5" is read as 0.5.
            If type = 1 Then Return CStr(ElementClass.TrackStep).Replace(",", ".") Else ElementClass.TrackStep = CSng(Val(value))
        ElseIf prop = "complex_mode" Then
            If type = 1 Then Return ElementClass.complex_mode.ToString Else ElementClass.complex_mode = CBool(value)
        ElseIf prop = "max_symb_count" Then
            If type = 1 Then Return ElementClass.max_symb_count Else ElementClass.max_symb_count = value
        ElseIf prop = "password" Then
            If type = 1 Then Return ElementClass.password.ToString Else ElementClass.password = CBool(value)
        ElseIf prop = "numbers_only" Then
            If type = 1 Then Return ElementClass.numbers_only.ToString Else ElementClass.numbers_only = CBool(value)
        ElseIf prop = "HotKey" Then
            If type = 1 Then Return ElementClass.HotKey Else ElementClass.HotKey = value
        ElseIf prop = "SizePage" Then
            If type = 1 Then
                ' SizePage holds the size of the element's tabform rather than of the element
                ' itself, in the same "W|H|" form as size.
                Return ElementClass.tabform.size.Width & "|" & ElementClass.tabform.size.Height & "|"
            Else
                Dim S() As String = value.Split("|"c)
                ElementClass.tabform.size = New Size(CInt(S(0)), CInt(S(1)))
            End If
        ElseIf prop = "Items" Then
            If type = 1 Then
                Dim arr() As String = ElementClass.Items
                Dim fstr As String = ""
                ' The early return is needed because Mid below trims the last "|" with length
                ' fstr.Length - 1, which is -1 for an empty list; Items never set are Nothing.
                If arr Is Nothing OrElse arr.Length = 0 Then
                    Return ""
                Else
                    For i As Integer = 0 To arr.Length - 1
                        ' Each item is followed by "|", so {"a","b"} builds "a|b|", and Mid then
                        ' drops the final "|" to give "a|b".
                        fstr &= arr(i) & "|"
                    Next
                End If
                Return Mid(fstr, 1, fstr.Length - 1)
            Else
                ' An empty value gives a single empty item rather than an empty list, and an item
                ' that itself held "|" comes back as two items.
                Dim arr() As String = value.Split("|"c)
                ElementClass.Items = arr
            End If
        ElseIf prop = "orientation" Then
            ' This uses the same mapping as horz and the same UserProgressBar enum, but on the
            ' orientation property.
            If type = 1 Then Return ElementClass.orientation.ToString Else ElementClass.orientation = _
            IIf(value = "Horisontal", UserProgressBar.OrientationEnum.Horisontal, UserProgressBar.OrientationEnum.Vertical)
        ElseIf prop = "CanSelect" Then
            If type = 1 Then Return ElementClass.CanSelect.ToString Else ElementClass.CanSelect = CBool(value)
        ElseIf prop = "UserTexture" Then
            If type = 1 Then Return ElementClass.UserTexture.ToString Else ElementClass.UserTexture = CBool(value)
        ElseIf prop = "texture_d" Then
            ' The four texture_ suffixes are separate string properties, each read and written as
            ' they are.
            If type = 1 Then Return ElementClass.texture_d Else ElementClass.texture_d = value
        ElseIf prop = "texture_e" Then
            If type = 1 Then Return ElementClass.texture_e Else ElementClass.texture_e = value
        ElseIf prop = "texture_h" Then
            If type = 1 Then Return ElementClass.texture_h Else ElementClass.texture_h = value
        ElseIf prop = "texture_t" Then
            If type = 1 Then Return ElementClass.texture_t Else ElementClass.texture_t = value
        ElseIf prop = "parent" Then
            ' Reading gives the name of the Parent of the element's ClassObj. There is no write
            ' branch, so a write here falls through to "NO_READ".
            If type = 1 Then Return ElementClass.ClassObj.Parent.Name
        End If
        ' This line is reached after every write and whenever prop matched no branch, so reading
        ' an unknown name returns this marker instead of raising an error.
        Return "NO_READ"
    End Function

End Class
