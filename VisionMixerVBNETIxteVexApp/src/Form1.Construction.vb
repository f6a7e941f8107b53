' Builds the form through designer initialization, releases the designer's component container on
' explicit disposal, and holds form-wide fields starting at their default values.
Imports System.ComponentModel

Partial Public Class Form1
	Inherits Form

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The component container is disposed only when called with True, not from the finalizer
		' path.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base disposal runs in every case.
		MyBase.Dispose(disposing)
	End Sub
#End Region

#Region "State shared by different parts of the form"
	Private m_bDirty As Boolean = False
	Private m_bCaptureInit As Boolean = False
	Private m_nSelStreamOrder As Int32 = 0

	Private m_dblRate As Double = 25.0
	Private m_bOwnUpdateRect As Boolean = False

#End Region
End Class
