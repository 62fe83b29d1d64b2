Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
''' <summary>
''' Delegate types for selection and option-change events.
''' </summary>
Public Delegate Sub ObjectSelected(ByVal sender As Object, ByVal e As PropertyEventArgs)
Public Delegate Sub OptionChanged(ByVal sender As Object, ByVal e As OptionEventArgs)
