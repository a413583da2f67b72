' Writes one designer control into the XML writer as a UI element. It skips labels, passes the
' control to AppendScript and opens an element named from the control's Elements tag. Each
' property that PropertyList names for the class then becomes attributes or child elements, read
' through ReadWriteProperty. The output changes with ProjectType: "SHOC" leaves out ids and
' num_only, while "COP" adds checkbox textures, checkbox and radio text offsets and can_select.
' After the properties, ElementsTree, a shared map from a container name to an ArrayList of child
' names, decides which open elements get closed, and a container whose list empties is closed in
' cascade.
Imports System.IO
Imports System.Xml

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' ScriptString goes to AppendScript unchanged. The element is opened at the writer's current
    ''' depth, so the writer must already be inside this control's container.
    ''' </summary>
    Private Sub BuildElement(ByVal el As Windows.Forms.Control, _
                ByVal writer As XmlTextWriter, _
                ByVal ScriptString() As System.Text.StringBuilder)
        Console.WriteLine(el.Name + " >>> " + el.Text)
        Dim elclass As String
        Dim ucount As Integer
        Dim tmpPoint() As String
        Dim tmpSize() As String
        ' Tag carries the Elements object for the control. Because it is held as Object,
        ' ClassName, name, la_alpha and the other members below are bound late at run time. A
        ' control whose Tag is anything else writes nothing.
        Dim currControl As Object = el.Tag
        If TypeOf (currControl) Is Elements Then
            ' Labels return before AppendScript, so they add neither script nor XML.
            If TypeOf (el) Is Windows.Forms.Label Then Exit Sub
            AppendScript(el, ScriptString)

            elclass = currControl.ClassName
            ' The "|"-separated property names are handled in list order. Attributes must come
            ' before any child element of the open element, so point and size must precede texture
            ' and text, and also ItemHeight, which reuses their parsed parts.
            Dim propList() As String = PropertyList(elclass).Split("|")
            'запись в файл
            'элемент верхнего уровня
            If elclass = "SList" Then
                ' SList gets a _frame suffix. Radio and tab buttons share the button tag and carry
                ' their name in an id attribute instead, outside SHOC.
                writer.WriteStartElement(currControl.name & "_frame")
            ElseIf elclass = "SRadioButton" OrElse elclass = "STabButton" Then
                writer.WriteStartElement("button")
            Else
                writer.WriteStartElement(currControl.name)
            End If
            For Each i As String In propList
                ' Every ReadWriteProperty call in this method passes 1 and Nothing and uses the
                ' returned string.
                Dim propValue As String = ReadWriteProperty(1, i, currControl, Nothing)
                If i = "point" Then
                    ' A point value of "40|12" gives x=40 and y=12; the parts stay in tmpPoint for
                    ' the ItemHeight branch.
                    tmpPoint = propValue.Split("|")
                    writer.WriteAttributeString("x", tmpPoint(0))
                    writer.WriteAttributeString("y", tmpPoint(1))
                ElseIf i = "size" Then
                    tmpSize = propValue.Split("|")
                    writer.WriteAttributeString("width", tmpSize(0))
                    writer.WriteAttributeString("height", tmpSize(1))
                    ' radio="1" sits inside the size branch, so a radio group gets it only when
                    ' size is in its list.
                    If elclass = "SRadioGroup" Then
                        writer.WriteAttributeString("radio", "1")
                    End If
                    If ProjectType <> "SHOC" Then
                        If elclass = "SRadioButton" Or elclass = "STabButton" Then writer.WriteAttributeString("id", currControl.name)
                    End If

                ElseIf i = "stretch" Then
                    ' Booleans arrive as strings; CBool parses them and BoolToNum gives the
                    ' numeric form, and an unparsable value throws.
                    writer.WriteAttributeString("stretch", BoolToNum(CBool(propValue)))
                ElseIf i = "light_anim" Then
                    ' The value "none" suppresses all five attributes, including the four la_
                    ' flags.
                    If propValue <> "none" Then
                        writer.WriteAttributeString("light_anim", propValue)
                        writer.WriteAttributeString("la_alpha", BoolToNum(CBool(currControl.la_alpha)))
                        writer.WriteAttributeString("la_texture", BoolToNum(CBool(currControl.la_texture)))
                        writer.WriteAttributeString("la_text", BoolToNum(CBool(currControl.la_text)))
                        writer.WriteAttributeString("la_cyclic", BoolToNum(CBool(currControl.la_cyclic)))
                    End If
                ElseIf i = "min" Then
                    ' The min entry writes the whole range group. horz is 1 only for the exact
                    ' string "Horisontal", and max and pos are read here rather than in entries of
                    ' their own.
                    writer.WriteAttributeString("horz", IIf(ReadWriteProperty(1, "horz", currControl, Nothing) = "Horisontal", 1, 0))
                    writer.WriteAttributeString("min", propValue)
                    writer.WriteAttributeString("max", ReadWriteProperty(1, "max", currControl, Nothing))
                    writer.WriteAttributeString("pos", ReadWriteProperty(1, "pos", currControl, Nothing))
                ElseIf i = "step" Then
                    writer.WriteAttributeString(i, propValue)

                    'editbox
                ElseIf i = "max_symb_count" Then
                    ' A limit of zero or less is left out; a non-numeric value makes CInt throw.
                    If CInt(propValue) > 0 Then writer.WriteAttributeString(i, propValue)
                    If ProjectType <> "SHOC" Then
                        writer.WriteAttributeString("num_only", BoolToNum(CBool(ReadWriteProperty(1, "numbers_only", currControl, Nothing))))
                    End If

                ElseIf i = "password" Then
                    writer.WriteAttributeString(i, BoolToNum(CBool(propValue)))
                ElseIf i = "HotKey" Then
                    If propValue <> "none" Then
                        ' A hotkey value of F1 is written as accel="kF1".
                        writer.WriteAttributeString("accel", "k" + propValue)
                    End If
                ElseIf i = "orientation" Then 'trackbar
                    ' This is the reverse of horz above: "Horisontal" gives vertical 0, and any
                    ' other value gives 1.
                    writer.WriteAttributeString("vertical", IIf(propValue = "Horisontal", 0, 1))
                ElseIf i = "texture" Then
                    If propValue <> "none" Then
                        If elclass = "SCheckBox" Then
                            If ProjectType <> "COP" Then
                                ' Outside COP a checkbox texture is dropped entirely.
                                Continue For
                            End If
                        End If

                        Dim textureName As String
                        If elclass = "SStatic" Then
                            ' DirectoryInfo(...).Name keeps only the last path segment, so
                            ' "a\b\c.dds" yields "c.dds". A static flagged Video gets a ui\
                            ' prefix.
                            textureName = IIf(currControl.Video, "ui\" + New DirectoryInfo(propValue).Name, New DirectoryInfo(propValue).Name)
                        Else
                            textureName = New DirectoryInfo(propValue).Name
                        End If

                        ' A progress bar nests its texture as
                        ' <progress><texture>name</texture></progress>.
                        If TypeOf (currControl) Is Elements.SProgressBar Then
                            writer.WriteStartElement("progress")
                            writer.WriteElementString(i, textureName)
                            writer.WriteEndElement()
                        Else
                            Dim isButton As Boolean = elclass = "STabButton" OrElse elclass = "SButton"

                            ' A button with UserTexture ignores textureName and writes up to four
                            ' state textures, each only when set, as file names without extension.
                            ' Other buttons fall through to a single texture element.
                            If isButton AndAlso currControl.UserTexture Then
                                If currControl.texture_d <> "" Then
                                    writer.WriteElementString("texture_d", IO.Path.GetFileNameWithoutExtension(currControl.texture_d))
                                End If

                                If currControl.texture_e <> "" Then
                                    writer.WriteElementString("texture_e", IO.Path.GetFileNameWithoutExtension(currControl.texture_e))

                                End If
                                If currControl.texture_h <> "" Then
                                    writer.WriteElementString("texture_h", IO.Path.GetFileNameWithoutExtension(currControl.texture_h))

                                End If

                                If currControl.texture_t <> "" Then
                                    writer.WriteElementString("texture_t", IO.Path.GetFileNameWithoutExtension(currControl.texture_t))

                                End If
                            Else
                                writer.WriteElementString(i, textureName)
                            End If
                        End If
                    End If
                ElseIf i = "text" Then
                    ' Whitespace-only text writes no text element at all, so the text colour,
                    ' font, position and alignment are not used.
                    If propValue.Trim.Length <> 0 Then
                        ' TextColor holds one or more "r,g,b" triples separated by ";", and their
                        ' count chooses the layout below.
                        Dim colors() As String = ReadWriteProperty(1, "TextColor", currControl, Nothing).Split(";")

                        Dim arrayColor() As String = {"e", "h", "t", "d"}
                        writer.WriteStartElement(i)
                        writer.WriteAttributeString("font", ReadWriteProperty(1, "TextFont", currControl, Nothing))
                        ' Edit boxes get no x/y. Checkboxes skip both offset and alignment:
                        ' outside COP entirely, and in COP after a fixed x of -7.
                        If elclass <> "SEditBox" Then
                            If elclass = "SCheckBox" Then
                                If ProjectType <> "COP" Then
                                    GoTo skiptextalign
                                End If
                                writer.WriteAttributeString("x", "-7")
                                GoTo skiptextalign
                            ElseIf elclass = "SRadioButton" Then
                                If ProjectType = "COP" Then
                                    ' In COP the radio text x is the first child control's width
                                    ' minus 5, so a 16-wide child gives 11. TextPosition is not
                                    ' used, and el must have at least one child control.
                                    writer.WriteAttributeString("x", el.Controls(0).Width - 5)
                                    GoTo skipalign
                                End If
                            End If

                            Dim tmpPosTx() As String = ReadWriteProperty(1, "TextPosition", currControl, Nothing).Split("|")
                            ' A static without a texture keeps its text at the default position;
                            ' TextPosition has been read but is not written.
                            If elclass = "SStatic" AndAlso currControl.texture = "none" Then GoTo skipalign

                            writer.WriteAttributeString("x", tmpPosTx(0))
                            writer.WriteAttributeString("y", tmpPosTx(1))
skipalign:
                        End If
                        ' Alignment is written only for classes whose property list names
                        ' TextAlign.
                        If propList.Contains("TextAlign") Then
                            Dim aligntextH As String = ReadWriteProperty(1, "TextAlign", currControl, Nothing)
                            Dim aligntextV As String = ""
                            ' Each name splits into a horizontal l/c/r and a vertical t/c/b, so
                            ' "BottomRight" gives align="r" and vert_align="b". Plain Left, Center
                            ' and Right are centred vertically. An unlisted value is written
                            ' unchanged as align, with an empty vert_align.
                            Select Case aligntextH
                                Case "Left"
                                    aligntextH = "l"
                                    aligntextV = "c"
                                Case "Center"
                                    aligntextH = "c"
                                    aligntextV = "c"
                                Case "Right"
                                    aligntextH = "r"
                                    aligntextV = "c"
                                Case "TopLeft"
                                    aligntextH = "l"
                                    aligntextV = "t"
                                Case "TopCenter"
                                    aligntextH = "c"
                                    aligntextV = "t"
                                Case "TopRight"
                                    aligntextH = "r"
                                    aligntextV = "t"
                                Case "MiddleLeft"
                                    aligntextH = "l"
                                    aligntextV = "c"
                                Case "MiddleRight"
                                    aligntextH = "r"
                                    aligntextV = "c"
                                Case "MiddleCenter"
                                    aligntextH = "c"
                                    aligntextV = "c"
                                Case "BottomLeft"
                                    aligntextH = "l"
                                    aligntextV = "b"
                                Case "BottomCenter"
                                    aligntextH = "c"
                                    aligntextV = "b"
                                Case "BottomRight"
                                    aligntextH = "r"
                                    aligntextV = "b"

                            End Select
                            writer.WriteAttributeString("align", aligntextH)
                            ' Edit boxes get horizontal alignment only.
                            If elclass <> "SEditBox" Then writer.WriteAttributeString("vert_align", aligntextV)

                        End If
skiptextalign:

                        ' With several colours, the text element is closed first and the colours
                        ' go into a sibling <text_color> with e, h, t and d. At least four colours
                        ' are then needed, or colors(ucount) is out of range.
                        If colors.Length > 1 Then 'проверка мультирежима (несколько режимов у элемента)

                            If elclass = "SEditBox" Then
                                ' An edit box's text element is left without content.
                                writer.WriteString("")
                            Else
                                writer.WriteString(propValue)
                            End If

                            writer.WriteEndElement()
                            writer.WriteStartElement("text_color")
                            ' The first four colours go to e, h, t and d in that order, and any
                            ' beyond four are ignored.
                            For ucount = 0 To arrayColor.Length - 1
                                Dim rgb() As String = colors(ucount).Split(",")
                                writer.WriteStartElement(arrayColor(ucount))
                                writer.WriteAttributeString("r", rgb(0))
                                writer.WriteAttributeString("g", rgb(1))
                                writer.WriteAttributeString("b", rgb(2))
                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()

                        Else

                            ' With one colour, r, g and b go onto the text element itself, after
                            ' any offset and alignment attributes.
                            Dim rgb() As String = colors(0).Split(",")
                            'писать текст для не комбобоксных элементов
                            writer.WriteAttributeString("r", rgb(0))
                            writer.WriteAttributeString("g", rgb(1))
                            writer.WriteAttributeString("b", rgb(2))
                            If elclass = "SStatic" Then
                                ' complex_mode appears only for statics, and only in the
                                ' single-colour layout.
                                writer.WriteAttributeString("complex_mode", BoolToNum(CBool(ReadWriteProperty(1, "complex_mode", currControl, Nothing))))
                            End If

                            If elclass = "SEditBox" Then
                                writer.WriteString("")
                            Else
                                writer.WriteString(propValue)
                            End If

                            writer.WriteEndElement()
                        End If

                    End If
                ElseIf i = "TextColor" AndAlso elclass = "SComboBox" Then
                    ' A combobox writes only its first colour, as state e inside a text_color
                    ' child of the open element.
                    Dim colors() As String = propValue.Split(";")
                    writer.WriteStartElement("text_color")
                    writer.WriteStartElement("e")
                    Dim rgb() As String = colors(0).Split(",")
                    writer.WriteAttributeString("r", rgb(0))
                    writer.WriteAttributeString("g", rgb(1))
                    writer.WriteAttributeString("b", rgb(2))
                    writer.WriteEndElement()
                    writer.WriteEndElement()

                ElseIf i = "soundclick" Then
                    ' A click sound maps to sound_t and an enter sound to sound_h; "none" writes
                    ' nothing.
                    If propValue <> "none" Then writer.WriteElementString("sound_t", propValue)
                ElseIf i = "soundenter" Then
                    If propValue <> "none" Then writer.WriteElementString("sound_h", propValue)
                ElseIf i = "ItemHeight" Then 'combobox

                    Dim rgb() As String = ReadWriteProperty(1, "TextColor", currControl, Nothing).Split(";")(0).Split(",")
                    ' This closes the element opened at the top and opens a second one with the
                    ' control's name, inset from the first. Point "100|50" and size "200|30" give
                    ' x=105, y=55, width=190 and height=23, using tmpPoint and tmpSize from the
                    ' earlier entries. The second element is the one the closing logic after the
                    ' loop sees as open.
                    writer.WriteEndElement()
                    writer.WriteStartElement(currControl.name) 'combobox
                    writer.WriteAttributeString("x", CDbl(tmpPoint(0)) + 5)
                    writer.WriteAttributeString("y", CDbl(tmpPoint(1)) + 5)
                    writer.WriteAttributeString("width", CDbl(tmpSize(0)) - 10)
                    writer.WriteAttributeString("height", CDbl(tmpSize(1)) - 7)
                    writer.WriteAttributeString("item_height", ReadWriteProperty(1, "ItemHeight", currControl, Nothing))
                    If ProjectType = "COP" Then
                        ' can_select is written only in COP.
                        writer.WriteAttributeString("can_select", BoolToNum(CBool(ReadWriteProperty(1, "CanSelect", currControl, Nothing))))
                    End If

                    ' The font and the first colour go into a font child of the inner element.
                    writer.WriteStartElement("font")
                    writer.WriteAttributeString("font", ReadWriteProperty(1, "TextFont", currControl, Nothing))
                    writer.WriteAttributeString("r", rgb(0))
                    writer.WriteAttributeString("g", rgb(1))
                    writer.WriteAttributeString("b", rgb(2))
                    writer.WriteEndElement()

                End If

            Next
            Console.WriteLine("на входе: " + el.Name)
            Console.WriteLine("el.Controls.Count = " & el.Controls.Count & " >>  это чек: " & CStr(TypeOf (el) Is Windows.Forms.CheckBox))
            'проверка на размещение подэлементов
            If Not StaysOpen(el) Then
                writer.WriteEndElement()
                Console.WriteLine("удалили ")
            End If

            Console.WriteLine("поиск...")
            ' The control's name is taken out of each list that holds it, one occurrence per list,
            ' because Exit For leaves only the inner loop. If the control has its own non-empty
            ' list it is left in place, so its container is not closed before its children are
            ' built.
            For Each sks As String In ElementsTree.Keys
                For icount = 0 To CType(ElementsTree.Item(sks), ArrayList).Count - 1

                    If CType(ElementsTree.Item(sks), ArrayList).Item(icount) = el.Name Then
                        Console.WriteLine("НАЙДЕНО!")
                        ' A non-zero Count converts to True here.
                        If ElementsTree.Item(el.Name) IsNot Nothing AndAlso CType(ElementsTree.Item(el.Name), ArrayList).Count Then Exit For
                        CType(ElementsTree.Item(sks), ArrayList).RemoveAt(icount)
                        Exit For
                    End If
                Next
            Next

            Dim again As Boolean
' Passes repeat until one closes nothing, since closing a container removes its name from its
' parent's list and can empty that list in turn. With form: [panel] and panel: [btn], building btn
' empties panel's list, so panel is closed and removed from form's list, and form then closes in
' the same pass or the next.
again:
            Dim tmpHash As New ArrayList
            For Each Skey As String In ElementsTree.Keys
                Console.WriteLine(CType(ElementsTree.Item(Skey), ArrayList).Count & ">> " & Skey)
                If CType(ElementsTree.Item(Skey), ArrayList).Count = 0 Then
                    ' Each empty key costs one WriteEndElement, which closes whatever element is
                    ' innermost on the writer at that moment.
                    writer.WriteEndElement()
                    ' Keys are collected here and removed after the walk, because removing them
                    ' while For Each enumerates ElementsTree.Keys would break that enumeration.
                    ' Editing a list's contents leaves the key set as it is.
                    tmpHash.Add(Skey)
                    Console.WriteLine("снесли " + Skey)
                    again = True
                    For Each sks As String In ElementsTree.Keys
                        For icount = 0 To CType(ElementsTree.Item(sks), ArrayList).Count - 1

                            If CType(ElementsTree.Item(sks), ArrayList).Item(icount) = Skey Then
                                CType(ElementsTree.Item(sks), ArrayList).RemoveAt(icount)
                                Exit For
                            End If
                        Next
                    Next

                End If

            Next
            For Each mk In tmpHash
                ElementsTree.Remove(mk)
            Next
            If again Then
                again = False
                ' again is cleared before the jump because the Dim above the label does not run
                ' again, and it stays False when a pass empties nothing.
                GoTo again
            End If
        End If
    End Sub


End Class
