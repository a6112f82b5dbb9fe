Option Strict Off
Option Explicit On
Imports VBLibrary

Partial Friend Class f76HistoricoAfastEditaNv
	Inherits VBLibrary.VB6Form

	Public WithEvents Frame4 As VB6Frame
	Public WithEvents Label19 As VB6Label
	Public WithEvents Label20 As VB6Label
	Public WithEvents Label22 As VB6Label
	Public WithEvents Frame5 As VB6Frame
	Public WithEvents Label4 As VB6Label
	Public WithEvents Label3 As VB6Label
	Public WithEvents Label2 As VB6Label
	Public WithEvents Label1 As VB6Label
	Public WithEvents Label5 As VB6Label
	Public WithEvents Label18 As VB6Label
	Public WithEvents Label21 As VB6Label
	Public WithEvents Label13 As VB6Label
	Public WithEvents Picture1 As VB6PictureBox
	Public WithEvents Label11 As VB6Label
	Public WithEvents Frame2 As VB6Frame
	Public WithEvents Label15 As VB6Label
	Public WithEvents Label9 As VB6Label
	Public WithEvents Label7 As VB6Label
	Public WithEvents Frame1 As VB6Frame
End Class
