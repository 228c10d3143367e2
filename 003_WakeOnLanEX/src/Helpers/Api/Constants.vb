' Holds Win32 window style, extended window style and window class style flag values as enums, for
' combining with Or when creating or styling windows through interop.
Namespace Helpers.Api
	<System.Xml.Serialization.XmlType("WoLEX.Helpers.Api.Constants")> Friend Class Constants


		Friend Enum WindowStyle As Int32
			WS_OVERLAPPED   = &H00000000
			''' <summary>
			''' As an Int32 hex literal this value is negative, because the top bit is set.
			''' </summary>
			WS_POPUP        = &H80000000
			WS_CHILD        = &H40000000
			WS_MINIMIZE     = &H20000000
			WS_VISIBLE      = &H10000000
			WS_DISABLED     = &H8000000
			WS_CLIPSIBLINGS = &H4000000
			WS_CLIPCHILDREN = &H2000000
			WS_MAXIMIZE     = &H1000000
			WS_CAPTION      = &HC00000     ' WS_BORDER Or WS_DLGFRAME
			WS_BORDER       = &H800000
			WS_DLGFRAME     = &H400000
			WS_VSCROLL      = &H200000
			WS_HSCROLL      = &H100000
			WS_SYSMENU      = &H80000
			WS_THICKFRAME   = &H40000
			WS_GROUP        = &H20000
			WS_TABSTOP      = &H10000
			''' <summary>
			''' These share values with WS_GROUP and WS_TABSTOP, so Enum.ToString may return either
			''' name for the same number.
			''' </summary>
			WS_MINIMIZEBOX  = &H20000
			WS_MAXIMIZEBOX  = &H10000
			WS_TILED        = WS_OVERLAPPED
			WS_ICONIC       = WS_MINIMIZE
			WS_SIZEBOX      = WS_THICKFRAME
			''' <summary>
			''' The composite members are formed by Or-ing the single flags.
			''' </summary>
			WS_POPUPWINDOW  = (WS_POPUP Or WS_BORDER Or WS_SYSMENU)
			WS_OVERLAPPEDWINDOW = (WS_OVERLAPPED Or WS_CAPTION Or WS_SYSMENU Or WS_THICKFRAME Or WS_MINIMIZEBOX Or WS_MAXIMIZEBOX)
			WS_TILEDWINDOW = WS_OVERLAPPEDWINDOW
			WS_CHILDWINDOW = WS_CHILD
		End Enum


		Friend Enum WindowExStyle As Int32
			WS_EX_DLGMODALFRAME     = 1
			WS_EX_NOPARENTNOTIFY    = 4
			WS_EX_TOPMOST           = 8
			WS_EX_ACCEPTFILES       = 16
			WS_EX_TRANSPARENT       = 32
			WS_EX_MDICHILD          = 64
			WS_EX_TOOLWINDOW        = 128
			WS_EX_WINDOWEDGE        = 256
			WS_EX_CLIENTEDGE        = 512
			WS_EX_CONTEXTHELP       = 1024
			WS_EX_RIGHT             = 4096
			''' <summary>
			''' Zero-valued members are the defaults and cannot be detected with an And test.
			''' </summary>
			WS_EX_LEFT              = 0
			WS_EX_RTLREADING        = 8192
			WS_EX_LTRREADING        = 0
			WS_EX_LEFTSCROLLBAR     = 16384
			WS_EX_RIGHTSCROLLBAR    = 0
			WS_EX_CONTROLPARENT     = 65536
			WS_EX_STATICEDGE        = 131072
			WS_EX_APPWINDOW         = 262144
			WS_EX_OVERLAPPEDWINDOW  = (WS_EX_WINDOWEDGE Or WS_EX_CLIENTEDGE)
			WS_EX_PALETTEWINDOW     = (WS_EX_WINDOWEDGE Or WS_EX_TOOLWINDOW Or WS_EX_TOPMOST)
			WS_EX_LAYERED           = &H80000
		End Enum


		''' <summary>
		''' Only three class style flags are defined.
		''' </summary>
		Friend Enum ClassStyle As Int32
			CS_DBLCLKS      = 8
			CS_SAVEBITS     = 2048
			CS_DROPSHADOW   = 131072
		End Enum

	End Class
End Namespace
