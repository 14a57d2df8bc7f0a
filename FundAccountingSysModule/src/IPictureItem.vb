' Describes an item that carries a string ID, a text and an image.
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms

Public Interface IPictureItem
		Property ID() As String
		Property Text() As String
		Property Image() As Image
	End Interface
