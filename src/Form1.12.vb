Imports System.IO.IsolatedStorage
Imports Microsoft.Win32


Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'メインフォーム

 End Class
