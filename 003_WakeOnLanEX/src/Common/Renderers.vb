Imports FW
Imports System.Xml.Serialization

Namespace Common

    ''' <summary>
    ''' Container for the toolbar and menu colour tables. The XmlType name fixes the XML element
    ''' name, so it does not change if the .NET namespace or class path is renamed.
    ''' </summary>
    <XmlType("WoLEX.Common.Renderers")>
    Friend Class Renderers

        ''' <summary>
        ''' Silver colour table for a ToolStripProfessionalRenderer. Where FromArgb takes four
        ''' arguments the first is alpha (0 to 255), so those colours blend over whatever is painted
        ''' beneath them.
        ''' </summary>
        <XmlType("WoLEX.Common.Renderers.Silver")>
        Friend Class Silver
            Inherits ProfessionalColorTable

            ''' <summary>
            ''' Each table instance gets its own copies of these private fields, set by the
            ''' initializers when it is constructed, and no code in the class changes them
            ''' afterwards. ColorAlpha holds an alpha level on the 0 to 255 scale, where 128 is
            ''' about half opaque.
            ''' </summary>
            Private ColorAlpha As Integer = 128
            ''' <summary>
            ''' Three-argument FromArgb sets alpha to 255, so this gradient start is fully opaque.
            ''' If any channel were outside 0 to 255, FromArgb would throw ArgumentException while
            ''' the field initializers run, so constructing the table itself would fail.
            ''' </summary>
            Private ColorStart As Color = Color.FromArgb(255, 254, 247)
            ''' <summary>
            ''' Opaque mid grey, read only by ToolStripGradientEnd. The main toolstrip is the one
            ''' band that ends on this field; the others end on literals.
            ''' </summary>
            Private ColorEnd As Color = Color.FromArgb(192, 192, 192)
            ''' <summary>
            ''' Hover fill at alpha 200 of 255, about 78% opaque, so a little of the strip gradient
            ''' shows through a hovered button.
            ''' </summary>
            Private ColorButtonHover As Color = Color.FromArgb(200, 193, 210, 238)
            Private ColorButtonPressStart As Color = Color.DodgerBlue
            Private ColorButtonPressEnd As Color = Color.DodgerBlue
            ''' <summary>
            ''' Pressed border at alpha 128, about 50% opaque.
            ''' </summary>
            Private ColorButtonBorderPressed As Color = Color.FromArgb(128, 128, 128, 255)
            ''' <summary>
            ''' Hover border at alpha 140, about 55% opaque.
            ''' </summary>
            Private ColorButtonBorderHover As Color = Color.FromArgb(140, 64, 64, 128)

            ''' <summary>
            ''' ColorStart also begins the status strip, menu strip and toolstrip gradients, so
            ''' editing the field recolours all four together.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripPanelGradientBegin As Color
                Get
                    ' The getter returns the field's current value on every read. The renderer
                    ' therefore sees whatever ColorStart holds when it paints, rather than a value
                    ' captured once.
                    Return ColorStart
                End Get
            End Property
            ''' <summary>
            ''' This end colour is repeated as a literal in several properties. Changing one copy
            ''' leaves the others as they are.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripPanelGradientEnd As Color
                Get
                    ' The three-argument form makes this off-white opaque. The same (236, 233,
                    ' 216) literal ends the panel, status strip and menu strip gradients, and it
                    ' fills both ends of the content panel.
                    Return Color.FromArgb(236, 233, 216)
                End Get
            End Property
            ''' <summary>
            ''' The content panel begins and ends on the same literal, so its area is painted as a
            ''' flat fill. The outer panel instead blends down from ColorStart.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
                Get
                    Return Color.FromArgb(236, 233, 216)
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
                Get
                    Return Color.FromArgb(236, 233, 216)
                End Get
            End Property
            ''' <summary>
            ''' Begin and end give a two-stop blend from near white to the off-white (236, 233, 216)
            ''' across the status strip. Both stops are opaque, so nothing beneath the strip shows
            ''' through.
            ''' </summary>
            Public Overrides ReadOnly Property StatusStripGradientBegin As Color
                Get
                    Return ColorStart
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientEnd As Color
                Get
                    Return Color.FromArgb(236, 233, 216)
                End Get
            End Property
            ''' <summary>
            ''' Begin, end and middle are identical, so checked buttons get a flat fill instead of a
            ''' gradient.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonCheckedGradientBegin As Color
                Get
                    ' (193, 210, 238) is also ButtonSelectedGradientMiddle, and it is the RGB part
                    ' of ColorButtonHover. Checked and hovered buttons therefore share one hue and
                    ' differ only in the hover colour's alpha of 200.
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientEnd As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            ''' <summary>
            ''' The pressed border comes from its own field, separate from the hover border. At
            ''' alpha 128 it blends with the pressed fill (152, 181, 226) painted under it.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonPressedBorder As Color
                Get
                    Return ColorButtonBorderPressed
                End Get
            End Property
            ''' <summary>
            ''' Same pattern for pressed buttons: one flat colour across the whole gradient.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonPressedGradientBegin As Color
                Get
                    ' Each channel of (152, 181, 226) is lower than the checked fill (193, 210,
                    ' 238): 152 < 193, 181 < 210 and 226 < 238. A pressed button therefore reads
                    ' darker than a checked one.
                    Return Color.FromArgb(152, 181, 226)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientEnd As Color
                Get
                    Return Color.FromArgb(152, 181, 226)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientMiddle As Color
                Get
                    Return Color.FromArgb(152, 181, 226)
                End Get
            End Property
            ''' <summary>
            ''' Selected here means hovered. The hover outline reads ColorButtonBorderHover, while
            ''' ButtonPressedBorder reads ColorButtonBorderPressed, so the two outlines can be
            ''' retuned independently.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonSelectedBorder As Color
                Get
                    Return ColorButtonBorderHover
                End Get
            End Property
            ''' <summary>
            ''' Hover begin and end share the translucent ColorButtonHover, while the middle below
            ''' is the opaque checked blue. Changing the field leaves the middle band unchanged.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
                Get
                    Return ColorButtonHover
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
                Get
                    Return ColorButtonHover
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            ''' <summary>
            ''' This light grey-blue fills behind a check mark when the item is neither selected nor
            ''' pressed. The selected and pressed states switch to the much darker (49, 106, 197).
            ''' </summary>
            Public Overrides ReadOnly Property CheckBackground As Color
                Get
                    Return Color.FromArgb(225, 230, 232)
                End Get
            End Property
            ''' <summary>
            ''' Pressed and selected check backgrounds are the same colour, so a check mark looks
            ''' the same whether hovered or pressed.
            ''' </summary>
            Public Overrides ReadOnly Property CheckPressedBackground As Color
                Get
                    Return Color.FromArgb(49, 106, 197)
                End Get
            End Property
            Public Overrides ReadOnly Property CheckSelectedBackground As Color
                Get
                    Return Color.FromArgb(49, 106, 197)
                End Get
            End Property
            ''' <summary>
            ''' Grips are drawn as a dark dot paired with a pure white highlight from GripLight, so
            ''' the pair reads as raised on the strip gradient.
            ''' </summary>
            Public Overrides ReadOnly Property GripDark As Color
                Get
                    Return Color.FromArgb(193, 190, 179)
                End Get
            End Property
            Public Overrides ReadOnly Property GripLight As Color
                Get
                    Return Color.FromArgb(255, 255, 255)
                End Get
            End Property
            ''' <summary>
            ''' The image margin of a drop-down runs begin, middle, end: (254, 254, 251) to (236,
            ''' 231, 224) to (189, 189, 163). It darkens from begin to end.
            ''' </summary>
            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return Color.FromArgb(254, 254, 251)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return Color.FromArgb(189, 189, 163)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return Color.FromArgb(236, 231, 224)
                End Get
            End Property
            ''' <summary>
            ''' The revealed image margin uses paler stops than the plain margin: (247, 246, 239),
            ''' then (242, 240, 228), then (230, 227, 210). It also darkens from begin to end.
            ''' </summary>
            Public Overrides ReadOnly Property ImageMarginRevealedGradientBegin As Color
                Get
                    Return Color.FromArgb(247, 246, 239)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginRevealedGradientEnd As Color
                Get
                    Return Color.FromArgb(230, 227, 210)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginRevealedGradientMiddle As Color
                Get
                    ' (242, 240, 228) is also the literal in ToolStripGradientMiddle. The two are
                    ' separate copies, so editing one leaves the other unchanged.
                    Return Color.FromArgb(242, 240, 228)
                End Get
            End Property
            ''' <summary>
            ''' This opaque outline of drop-down menus is darker in every channel than the drop-down
            ''' background (252, 252, 249) it surrounds, so the menu edge stays visible.
            ''' </summary>
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return Color.FromArgb(138, 134, 122)
                End Get
            End Property
            ''' <summary>
            ''' This border is drawn around a highlighted menu item. Because it is translucent, it
            ''' takes on the tone of whatever is painted behind it.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    ' Menu item border at alpha 92, about 36% opaque.
                    Return Color.FromArgb(92, 106, 106, 128)
                End Get
            End Property
            ''' <summary>
            ''' Pressed menu items defer to the base table, so they keep the default professional
            ''' colours.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return MyBase.MenuItemPressedGradientBegin
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return MyBase.MenuItemPressedGradientEnd
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
                Get
                    Return MyBase.MenuItemPressedGradientMiddle
                End Get
            End Property
            ''' <summary>
            ''' Selected menu item at alpha 64, about 25% opaque.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    Return Color.FromArgb(64, 192, 192, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    ' The selected gradient fades from alpha 16 (about 6%) here to alpha 72 (about
                    ' 28%) at the end.
                    Return Color.FromArgb(16, 128, 128, 128)
                End Get
            End Property
            ''' <summary>
            ''' Alpha rises from 16 to 72 while the RGB moves from (128, 128, 128) to (84, 84, 100).
            ''' The highlight therefore both thickens and darkens toward the end.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return Color.FromArgb(72, 84, 84, 100)
                End Get
            End Property
            ''' <summary>
            ''' The menu strip blends from ColorStart to the off-white literal. Both ends are
            ''' opaque, so nothing painted beneath shows through the bar.
            ''' </summary>
            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return ColorStart
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return Color.FromArgb(236, 233, 216)
                End Get
            End Property
            ''' <summary>
            ''' The overflow chevron button runs (243, 242, 240), then (226, 225, 219), then (146,
            ''' 146, 118), with its darkest stop at the end.
            ''' </summary>
            Public Overrides ReadOnly Property OverflowButtonGradientBegin As Color
                Get
                    Return Color.FromArgb(243, 242, 240)
                End Get
            End Property
            Public Overrides ReadOnly Property OverflowButtonGradientEnd As Color
                Get
                    Return Color.FromArgb(146, 146, 118)
                End Get
            End Property
            Public Overrides ReadOnly Property OverflowButtonGradientMiddle As Color
                Get
                    Return Color.FromArgb(226, 225, 219)
                End Get
            End Property
            ''' <summary>
            ''' The rafting container ends lighter than it begins, (229, 229, 215) to (244, 242,
            ''' 232). This is the reverse of the panel, strip, margin and overflow gradients, which
            ''' all darken toward the end.
            ''' </summary>
            Public Overrides ReadOnly Property RaftingContainerGradientBegin As Color
                Get
                    Return Color.FromArgb(229, 229, 215)
                End Get
            End Property
            Public Overrides ReadOnly Property RaftingContainerGradientEnd As Color
                Get
                    Return Color.FromArgb(244, 242, 232)
                End Get
            End Property
            ''' <summary>
            ''' Separator lines pair this dark rule with a pure white highlight from SeparatorLight,
            ''' the same dark-and-white pairing the grip uses.
            ''' </summary>
            Public Overrides ReadOnly Property SeparatorDark As Color
                Get
                    Return Color.FromArgb(197, 194, 184)
                End Get
            End Property
            Public Overrides ReadOnly Property SeparatorLight As Color
                Get
                    Return Color.FromArgb(255, 255, 255)
                End Get
            End Property
            ''' <summary>
            ''' The toolstrip outline (163, 163, 124) is a grey that no other member of Silver
            ''' reuses, so changing it affects only the strip border.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripBorder As Color
                Get
                    Return Color.FromArgb(163, 163, 124)
                End Get
            End Property
            ''' <summary>
            ''' Drop-down menus are filled with this opaque near white. The translucent
            ''' MenuItemSelected and MenuItemBorder colours of items inside a drop-down are blended
            ''' over it.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
                Get
                    Return Color.FromArgb(252, 252, 249)
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientBegin As Color
                Get
                    Return ColorStart
                End Get
            End Property
            ''' <summary>
            ''' Only the main toolstrip ends at ColorEnd (192, 192, 192). Panels, the status strip
            ''' and the menu strip end at (236, 233, 216).
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripGradientEnd As Color
                Get
                    Return ColorEnd
                End Get
            End Property
            ''' <summary>
            ''' This cream is the middle stop of the main toolstrip, between ColorStart and
            ''' ColorEnd. The bar passes from near white to cream to grey, rather than blending
            ''' straight to grey.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
                Get
                    Return Color.FromArgb(242, 240, 228)
                End Get
            End Property
        End Class

        ''' <summary>
        ''' Chrome colour table, a grey variant. Many of its literal values match Silver, but they
        ''' are separate copies, and an edit to one table does not carry over to the other.
        ''' </summary>
        <XmlType("WoLEX.Common.Renderers.Chrome")>
        Public Class Chrome
            Inherits ProfessionalColorTable

            ''' <summary>
            ''' Used only by ButtonPressedGradientMiddle: 160 of 255 is about 63% opaque.
            ''' </summary>
            Private ColorAlpha As Integer = 160
            ''' <summary>
            ''' Named colours are fully opaque. ToolStripPanelGradientEnd and
            ''' ToolStripContentPanelGradientEnd return the literal LightGray, so while ColorStart
            ''' is also LightGray both panel gradients begin and end on the same grey and paint
            ''' flat.
            ''' </summary>
            Private ColorStart As Color = Color.LightGray
            ''' <summary>
            ''' Gray is darker than LightGray, so the main toolstrip darkens from begin to end.
            ''' ColorEnd is read only by ToolStripGradientEnd.
            ''' </summary>
            Private ColorEnd As Color = Color.Gray
            ''' <summary>
            ''' Hover begin and end are both alpha 32 grey, about 12.5% opaque, giving a faint, even
            ''' tint.
            ''' </summary>
            Private ColorButtonHoverStart As Color = Color.FromArgb(32, 128, 128, 128)
            Private ColorButtonHoverEnd As Color = Color.FromArgb(32, 128, 128, 128)
            Private ColorButtonPressStart As Color = Color.White
            ''' <summary>
            ''' The press end (128, 128, 128) has the same RGB as the middle stop built from
            ''' ColorAlpha. The second half of the pressed gradient therefore changes only in
            ''' opacity, not in hue.
            ''' </summary>
            Private ColorButtonPressEnd As Color = Color.FromArgb(128, 128, 128)
            ''' <summary>
            ''' Among the named colours DarkGray (169) is lighter than Gray (128). The pressed
            ''' border is therefore lighter than the hover border in ColorButtonBorderHover.
            ''' </summary>
            Private ColorButtonBorderPressed As Color = Color.DarkGray
            Private ColorButtonBorderHover As Color = Color.Gray

            ''' <summary>
            ''' ColorStart begins the panels and the toolstrip only. The status and menu strips
            ''' start at WhiteSmoke instead.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripPanelGradientBegin As Color
                Get
                    ' The panel begin reads ColorStart, but the end is the literal LightGray.
                    ' Setting ColorStart to anything other than LightGray turns the flat panel
                    ' fills into gradients.
                    Return ColorStart
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripPanelGradientEnd As Color
                Get
                    Return Color.LightGray
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin As Color
                Get
                    Return ColorStart
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd As Color
                Get
                    Return Color.LightGray
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientBegin As Color
                Get
                    Return Color.WhiteSmoke
                End Get
            End Property
            Public Overrides ReadOnly Property StatusStripGradientEnd As Color
                Get
                    Return Color.LightGray
                End Get
            End Property
            ''' <summary>
            ''' The checked fill repeats Silver's flat light blue (193, 210, 238). A checked button
            ''' is therefore blue in both tables, even though the rest of Chrome is grey.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonCheckedGradientBegin As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientEnd As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedBorder As Color
                Get
                    Return ColorButtonBorderPressed
                End Get
            End Property
            ''' <summary>
            ''' The pressed gradient runs from opaque White, through translucent grey at ColorAlpha,
            ''' to opaque (128, 128, 128).
            ''' </summary>
            Public Overrides ReadOnly Property ButtonPressedGradientBegin As Color
                Get
                    Return ColorButtonPressStart
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientEnd As Color
                Get
                    Return ColorButtonPressEnd
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientMiddle As Color
                Get
                    ' ColorAlpha is read on every call, so this returns FromArgb(160, 128, 128,
                    ' 128). A ColorAlpha outside 0 to 255 would make FromArgb throw
                    ' ArgumentException on each read of this property.
                    Return Color.FromArgb(ColorAlpha, 128, 128, 128)
                End Get
            End Property
            ''' <summary>
            ''' The hover outline is the opaque ColorButtonBorderHover (Gray), where Silver uses a
            ''' translucent blue-grey.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonSelectedBorder As Color
                Get
                    Return ColorButtonBorderHover
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
                Get
                    Return ColorButtonHoverStart
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
                Get
                    Return ColorButtonHoverEnd
                End Get
            End Property
            ''' <summary>
            ''' Unlike the translucent grey hover ends, the middle band is opaque light blue.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
                Get
                    Return Color.FromArgb(193, 210, 238)
                End Get
            End Property
            ''' <summary>
            ''' CheckBackground down through MenuBorder repeat Silver's literals value for value. A
            ''' change meant for both tables must be made in each.
            ''' </summary>
            Public Overrides ReadOnly Property CheckBackground As Color
                Get
                    Return Color.FromArgb(225, 230, 232)
                End Get
            End Property
            Public Overrides ReadOnly Property CheckPressedBackground As Color
                Get
                    Return Color.FromArgb(49, 106, 197)
                End Get
            End Property
            Public Overrides ReadOnly Property CheckSelectedBackground As Color
                Get
                    Return Color.FromArgb(49, 106, 197)
                End Get
            End Property
            Public Overrides ReadOnly Property GripDark As Color
                Get
                    Return Color.FromArgb(193, 190, 179)
                End Get
            End Property
            Public Overrides ReadOnly Property GripLight As Color
                Get
                    Return Color.FromArgb(255, 255, 255)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
                Get
                    Return Color.FromArgb(254, 254, 251)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
                Get
                    Return Color.FromArgb(189, 189, 163)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
                Get
                    Return Color.FromArgb(236, 231, 224)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginRevealedGradientBegin As Color
                Get
                    Return Color.FromArgb(247, 246, 239)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginRevealedGradientEnd As Color
                Get
                    Return Color.FromArgb(230, 227, 210)
                End Get
            End Property
            Public Overrides ReadOnly Property ImageMarginRevealedGradientMiddle As Color
                Get
                    Return Color.FromArgb(242, 240, 228)
                End Get
            End Property
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return Color.FromArgb(138, 134, 122)
                End Get
            End Property
            ''' <summary>
            ''' This opaque Gray outlines a highlighted menu item. Silver's MenuItemBorder is
            ''' translucent instead, so there the outline blends with what is behind it.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    Return Color.Gray
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return Color.White
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return Color.Gray
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
                Get
                    ' Only the middle of the pressed menu gradient defers to the base table. Begin
                    ' and end run White to Gray.
                    Return MyBase.MenuItemPressedGradientMiddle
                End Get
            End Property
            ''' <summary>
            ''' This tint is so faint that it barely alters the near-white drop-down background
            ''' (252, 252, 249) behind a highlighted item.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    ' Dark grey at alpha 32, about 12.5% opaque.
                    Return Color.FromArgb(32, 64, 64, 64)
                End Get
            End Property
            ''' <summary>
            ''' The selected gradient runs from Gainsboro to Gray, both opaque.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    Return Color.Gainsboro
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return Color.Gray
                End Get
            End Property
            ''' <summary>
            ''' The menu strip and status strip share WhiteSmoke to LightGray, so they match each
            ''' other rather than the toolstrip.
            ''' </summary>
            Public Overrides ReadOnly Property MenuStripGradientBegin As Color
                Get
                    Return Color.WhiteSmoke
                End Get
            End Property
            Public Overrides ReadOnly Property MenuStripGradientEnd As Color
                Get
                    Return Color.LightGray
                End Get
            End Property
            ''' <summary>
            ''' From the overflow button down to ToolStripDropDownBackground, the values again match
            ''' Silver's one for one, as separate copies.
            ''' </summary>
            Public Overrides ReadOnly Property OverflowButtonGradientBegin As Color
                Get
                    Return Color.FromArgb(243, 242, 240)
                End Get
            End Property
            Public Overrides ReadOnly Property OverflowButtonGradientEnd As Color
                Get
                    Return Color.FromArgb(146, 146, 118)
                End Get
            End Property
            Public Overrides ReadOnly Property OverflowButtonGradientMiddle As Color
                Get
                    Return Color.FromArgb(226, 225, 219)
                End Get
            End Property
            Public Overrides ReadOnly Property RaftingContainerGradientBegin As Color
                Get
                    Return Color.FromArgb(229, 229, 215)
                End Get
            End Property
            Public Overrides ReadOnly Property RaftingContainerGradientEnd As Color
                Get
                    Return Color.FromArgb(244, 242, 232)
                End Get
            End Property
            Public Overrides ReadOnly Property SeparatorDark As Color
                Get
                    Return Color.FromArgb(197, 194, 184)
                End Get
            End Property
            Public Overrides ReadOnly Property SeparatorLight As Color
                Get
                    Return Color.FromArgb(255, 255, 255)
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripBorder As Color
                Get
                    Return Color.FromArgb(163, 163, 124)
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
                Get
                    Return Color.FromArgb(252, 252, 249)
                End Get
            End Property
            ''' <summary>
            ''' The main toolstrip runs from ColorStart (LightGray), through the cream middle (242,
            ''' 240, 228), to ColorEnd (Gray).
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripGradientBegin As Color
                Get
                    Return ColorStart
                End Get
            End Property
            Public Overrides ReadOnly Property ToolStripGradientEnd As Color
                Get
                    Return ColorEnd
                End Get
            End Property
            ''' <summary>
            ''' This is the same cream literal as Silver's ToolStripGradientMiddle, held as a
            ''' separate copy, so editing one does not change the other.
            ''' </summary>
            Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
                Get
                    Return Color.FromArgb(242, 240, 228)
                End Get
            End Property
        End Class

    End Class

End Namespace
