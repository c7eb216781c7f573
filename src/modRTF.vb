''' <summary>
''' Holds no state of its own: each routine works only on the controls passed in. Being a Module,
''' its members can be called from any form in the namespace without qualification, which is why the
''' names below are kept fixed.
''' </summary>
Module modRTF

    ' "Format_" is used to identify routines that format, so that new RTF 
    '     functions can be easily recognized, like "OwnRTF..." .
    ' Note recurring names, so the user can easily find the same function in every form.
    ' Unless is really necessary, for example for double-click in the debug window, 
    '     these routines names should not me modified: so you can copy these routines to a new Module in other projects, but 
    '     forms that use these, dont need to be changed.

    ' Toggles a style of the selected text and sets the style buttons in the program's toolbar to reflect the new style.
    Public Sub Format_ApplyTextFormatting(ByRef txtBox As RichTextBox, ByVal fmtStyle As String, ByRef btnB As ToolBarButton, ByRef btnI As ToolBarButton, ByRef btnU As ToolBarButton, ByRef btnS As ToolBarButton)
        ' fmtStyle allows the function to be used by both the toggle and push buttons.
        Dim fntTemp As Font
        ' Declared without a value, so fntStyle starts as FontStyle.Regular (0). If fmtStyle is
        ' none of "B", "I", "U" or "S", no branch assigns it. The selection is then set to
        ' Regular, dropping every style, and no toolbar button is changed. The styles are combined
        ' with Xor. Because Bold, Italic, Underline and Strikeout are single distinct bits (1, 2,
        ' 4, 8), Xor gives the same result as Or for different flags. For example, Italic Xor
        ' Underline Xor Strikeout is 2 Xor 4 Xor 8 = 14. The same flag twice cancels out:
        ' Strikeout Xor Strikeout is 8 Xor 8 = 0, which is Regular.
        Dim fntStyle As FontStyle

        ' Get the current font.
        fntTemp = txtBox.SelectionFont

        ' fntTemp is read before the new font is built. Only its family and size are reused at the
        ' end. The style part comes from the branch tables below, not from fntTemp.Style.
        fntTemp = txtBox.SelectionFont

        ' Each branch reads SelectionFont directly. RichTextBox returns Nothing for SelectionFont
        ' when the selection holds more than one font, and the first property read would then
        ' throw. So the caller must make sure the selection has a single font. The order of this
        ' ElseIf chain matters: the four-style test comes first, then the three-style tests, then
        ' the two-style tests, then the single ones. A later test is always a subset of an earlier
        ' one. For instance, a Bold+Italic+Strikeout selection also passes the Bold And Italic
        ' test. If that test were moved up, pressing "S" would add Strikeout instead of removing
        ' it. The chain covers all 16 combinations: 1 with four styles, 4 with three, 6 with two,
        ' 4 with one, and the final Else with none.
        If (txtBox.SelectionFont.Bold = True) And _
            (txtBox.SelectionFont.Italic = True) And _
            (txtBox.SelectionFont.Underline = True) And _
            (txtBox.SelectionFont.Strikeout = True) Then
            ' B=1, I=1, U=1, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                ' Every branch sets all four buttons, not only the one for fmtStyle, so the
                ' toolbar shows the full new combination even if a button was out of step before
                ' the call. Lines marked "Avoids blinking" assign the state the button already had
                ' for this combination.
                btnI.Pushed = True
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Italic = True) And _
               (txtBox.SelectionFont.Underline = True) Then
            ' B=1, I=1, U=1, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = False
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = False
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True          ' Avoids blinking.
            End If

        ElseIf (txtBox.SelectionFont.Italic = True) And _
               (txtBox.SelectionFont.Underline = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=0, I=1, U=1, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True          ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = True          ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Italic = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=1, I=1, U=0, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True          ' Avoids blinking.
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Underline = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=1, I=0, U=1, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True          ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Italic = True) Then
            ' B=1, I=1, U=0, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = False
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = True
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=1, I=0, U=0, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = False
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Italic = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=0, I=1, U=0, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True
                btnU.Pushed = False
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Underline = True) And _
               (txtBox.SelectionFont.Strikeout = True) Then
            ' B=0, I=0, U=1, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) And _
               (txtBox.SelectionFont.Underline = True) Then
            ' B=1, I=0, U=1, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = False
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False
                btnU.Pushed = True
                btnS.Pushed = True
            End If

        ElseIf (txtBox.SelectionFont.Italic = True) And _
               (txtBox.SelectionFont.Underline = True) Then
            ' B=0, I=1, U=1, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = False
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True
                btnU.Pushed = False
                btnS.Pushed = False
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True          ' Avoids blinking.
            End If

        ElseIf (txtBox.SelectionFont.Bold = True) Then
            ' B=1, I=0, U=0, S=0
            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Remove Bold from current style.
                fntStyle = FontStyle.Regular

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Bold Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            End If

        ElseIf (txtBox.SelectionFont.Italic = True) Then
            ' B=0, I=1, U=0, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Remove Italic from current style.
                fntStyle = FontStyle.Regular

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            End If

        ElseIf (txtBox.SelectionFont.Underline = True) Then
            ' B=0, I=0, U=1, S=0

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Underline Xor FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True          ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Underline Xor FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True          ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Remove Underline from current style.
                fntStyle = FontStyle.Regular

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Underline Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True          ' Avoids blinking.
                btnS.Pushed = True
            End If

        ElseIf (txtBox.SelectionFont.Strikeout = True) Then
            ' B=0, I=0, U=0, S=1

            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Strikeout Xor FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Italic Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Strikeout Xor FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = True
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Remove Strikeout from current style.
                fntStyle = FontStyle.Strikeout Xor FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            End If

        Else
            ' B=0, I=0, U=0, S=0
            If fmtStyle = "B" Then
                ' Toggle Bold.
                ' Add Bold to current style.
                fntStyle = FontStyle.Bold

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = True
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "I" Then
                ' Toggle Italic.
                ' Add Italic to current style.
                fntStyle = FontStyle.Italic

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = True
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "U" Then
                ' Toggle Underline.
                ' Add Underline to current style.
                fntStyle = FontStyle.Underline

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = True
                btnS.Pushed = False         ' Avoids blinking.
            ElseIf fmtStyle = "S" Then
                ' Toggle Strikeout.
                ' Add Strikeout to current style.
                fntStyle = FontStyle.Strikeout

                ' Set the button's status to "pushed", then "released".
                btnB.Pushed = False         ' Avoids blinking.
                btnI.Pushed = False         ' Avoids blinking.
                btnU.Pushed = False         ' Avoids blinking.
                btnS.Pushed = True
            End If
        End If

        ' Replaces the whole selection's font in one assignment, keeping its family and size and
        ' using the style chosen above. With no text selected, RichTextBox applies the font to the
        ' text typed next at the caret. A new Font object is created on every call.
        txtBox.SelectionFont = New Font(fntTemp.FontFamily, fntTemp.Size, fntStyle)
    End Sub

    ''' <summary>
    ''' Copies the current selection with its formatting, so the clipboard gets rich text as well as
    ''' plain text. OwnRTFPasteFromClipboard below only takes the plain text back.
    ''' </summary>
    Public Sub OwnRTFCopyToClipboard(ByRef RTFBox As RichTextBox)
        RTFBox.Copy()
    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard like OwnRTFCopyToClipboard, then removes it from the
    ''' box. The removal can be reverted with OwnRTFUndo.
    ''' </summary>
    Public Sub OwnRTFCutToClipboard(ByRef RTFBox As RichTextBox)
        RTFBox.Cut()
    End Sub

    Public Sub OwnRTFPasteFromClipboard(ByRef RTFBox As RichTextBox)
        ' Any exception from the clipboard check or the paste is passed to HandleException instead
        ' of reaching the caller's event handler. The toolbar buttons are not updated here, so
        ' they keep the state they had before the paste.
        Try
            ' Obtain the System.Windows.Forms.DataFormats.Format object.
            Dim Format As DataFormats.Format = DataFormats.GetFormat(DataFormats.Text)

            ' Verify that the data in the Clipboard can be pasted into 
            ' the RichTextBox control.
            If (RTFBox.CanPaste(Format)) Then
                ' Paste the data from the Clipboard into the RichTextBox control.
                ' This will replace any selected text.
                RTFBox.Paste(Format)
            End If
        Catch ex As Exception
            HandleException(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reverts the last undoable edit of the box. This routine does not touch the toolbar buttons.
    ''' After undoing a style change they can show the style from before the undo until they are set
    ''' again.
    ''' </summary>
    Public Sub OwnRTFUndo(ByRef RTFBox As RichTextBox)
        RTFBox.Undo()
    End Sub

End Module
