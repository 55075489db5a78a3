''' <summary>
''' The colours ThemePalette hands out, by number. Without a desktop theme (ThemePalette's theme
''' name is Nothing) they are system colours; the few that draw lines, shadows, gradients and
''' pressed or hovered buttons are picked out, the rest are the control colour.
''' </summary>
Friend NotInheritable Class ThemeColorSource

    ''' <summary>
    ''' The button colours of a themed desktop.
    ''' </summary>
    Friend Enum KnownColors
        ''' <summary>
        ''' The members are light and dark pairs for the normal, hover and pressed button states,
        ''' resolved by FromKnownColor.
        ''' </summary>
        msocbvcrOLKWBButtonDark
        msocbvcrOLKWBButtonLight
        msocbvcrOLKWBHoverButtonDark
        msocbvcrOLKWBHoverButtonLight
        msocbvcrOLKWBPressedButtonDark
        msocbvcrOLKWBPressedButtonLight
    End Enum

    ''' <summary>
    ''' Both ButtonLight and HoverButtonLight return ButtonSelectedGradientBegin. PressedButtonLight
    ''' has no case of its own and falls to Case Else, as does any integer cast to KnownColors that
    ''' matches no member.
    ''' </summary>
    Public Function FromKnownColor(ByVal known As KnownColors) As Color
        Select Case known
            Case KnownColors.msocbvcrOLKWBButtonDark : Return ProfessionalColors.ButtonSelectedGradientEnd
            Case KnownColors.msocbvcrOLKWBButtonLight : Return ProfessionalColors.ButtonSelectedGradientBegin
            Case KnownColors.msocbvcrOLKWBHoverButtonDark : Return ProfessionalColors.ButtonSelectedHighlight
            Case KnownColors.msocbvcrOLKWBHoverButtonLight : Return ProfessionalColors.ButtonSelectedGradientBegin
            Case KnownColors.msocbvcrOLKWBPressedButtonDark : Return ProfessionalColors.ButtonPressedGradientEnd
            Case Else : Return ProfessionalColors.ButtonPressedGradientBegin
        End Select
    End Function

    ''' <summary>
    ''' Only 6, 10, 16, 29, 31, 33 and 48 get their own colour. For example, Pick(30) returns
    ''' Control, and Pick(33) returns the same ControlDark as Pick(29).
    ''' </summary>
    Private Shared Function Pick(ByVal number As Integer) As Color
        Select Case number
            Case 6 : Return SystemColors.ControlText
            Case 10 : Return ProfessionalColors.ButtonPressedHighlight
            Case 16 : Return ProfessionalColors.ButtonSelectedHighlight
            Case 29, 33 : Return SystemColors.ControlDark
            Case 31 : Return SystemColors.ControlDarkDark
            Case 48 : Return SystemColors.ControlLightLight
            Case Else : Return SystemColors.Control
        End Select
    End Function

    ''' <summary>
    ''' Each ColorNN is initialised from Pick(NN) when the instance is constructed, and it has no
    ''' setter afterwards. Color01 falls to Case Else and gets Control.
    ''' </summary>
    Public ReadOnly Property Color01 As Color = Pick(1)
    Public ReadOnly Property Color02 As Color = Pick(2)
    Public ReadOnly Property Color03 As Color = Pick(3)
    Public ReadOnly Property Color04 As Color = Pick(4)
    Public ReadOnly Property Color05 As Color = Pick(5)
    ''' <summary>
    ''' Number 6 is the one that returns ControlText.
    ''' </summary>
    Public ReadOnly Property Color06 As Color = Pick(6)
    Public ReadOnly Property Color07 As Color = Pick(7)
    Public ReadOnly Property Color08 As Color = Pick(8)
    Public ReadOnly Property Color09 As Color = Pick(9)
    ''' <summary>
    ''' Pick(10) returns the pressed-button highlight.
    ''' </summary>
    Public ReadOnly Property Color10 As Color = Pick(10)
    Public ReadOnly Property Color11 As Color = Pick(11)
    Public ReadOnly Property Color12 As Color = Pick(12)
    Public ReadOnly Property Color13 As Color = Pick(13)
    Public ReadOnly Property Color14 As Color = Pick(14)
    Public ReadOnly Property Color15 As Color = Pick(15)
    ''' <summary>
    ''' Pick(16) returns the selected-button highlight, the same colour FromKnownColor gives
    ''' HoverButtonDark.
    ''' </summary>
    Public ReadOnly Property Color16 As Color = Pick(16)
    Public ReadOnly Property Color17 As Color = Pick(17)
    Public ReadOnly Property Color18 As Color = Pick(18)
    Public ReadOnly Property Color19 As Color = Pick(19)
    Public ReadOnly Property Color20 As Color = Pick(20)
    Public ReadOnly Property Color21 As Color = Pick(21)
    Public ReadOnly Property Color22 As Color = Pick(22)
    Public ReadOnly Property Color23 As Color = Pick(23)
    Public ReadOnly Property Color24 As Color = Pick(24)
    Public ReadOnly Property Color25 As Color = Pick(25)
    Public ReadOnly Property Color26 As Color = Pick(26)
    Public ReadOnly Property Color27 As Color = Pick(27)
    Public ReadOnly Property Color28 As Color = Pick(28)
    ''' <summary>
    ''' Color29 and Color33 are the only two that share ControlDark.
    ''' </summary>
    Public ReadOnly Property Color29 As Color = Pick(29)
    Public ReadOnly Property Color30 As Color = Pick(30)
    ''' <summary>
    ''' Color31 is the only one that returns ControlDarkDark.
    ''' </summary>
    Public ReadOnly Property Color31 As Color = Pick(31)
    Public ReadOnly Property Color32 As Color = Pick(32)
    Public ReadOnly Property Color33 As Color = Pick(33)
    Public ReadOnly Property Color34 As Color = Pick(34)
    Public ReadOnly Property Color35 As Color = Pick(35)
    Public ReadOnly Property Color36 As Color = Pick(36)
    Public ReadOnly Property Color37 As Color = Pick(37)
    Public ReadOnly Property Color38 As Color = Pick(38)
    Public ReadOnly Property Color39 As Color = Pick(39)
    Public ReadOnly Property Color40 As Color = Pick(40)
    Public ReadOnly Property Color41 As Color = Pick(41)
    Public ReadOnly Property Color42 As Color = Pick(42)
    Public ReadOnly Property Color43 As Color = Pick(43)
    Public ReadOnly Property Color44 As Color = Pick(44)
    Public ReadOnly Property Color45 As Color = Pick(45)
    Public ReadOnly Property Color46 As Color = Pick(46)
    Public ReadOnly Property Color47 As Color = Pick(47)
    ''' <summary>
    ''' Color48 is the only one that returns ControlLightLight.
    ''' </summary>
    Public ReadOnly Property Color48 As Color = Pick(48)
    ''' <summary>
    ''' Color49 falls to Case Else, like every number not listed in Pick, and returns Control.
    ''' </summary>
    Public ReadOnly Property Color49 As Color = Pick(49)

End Class
