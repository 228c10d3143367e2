Option Explicit On
Option Strict On

Imports System.Xml.Serialization

Imports WakeOnLanEX.Enumerations
Imports WakeOnLanEX.Types.SettingsClasses

Namespace Forms

	Partial Public Class Main
		Inherits FW.Forms.MetroForm

	End Class

End Namespace
