Imports System.ComponentModel

Partial Public Class ClockCtl
    Inherits System.Windows.Forms.UserControl

    'Das Control überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                UpdateTimer.Enabled = False
                _hourHand.Dispose()
                _minuteHand.Dispose()
                _secondHand.Dispose()
                _centerPoint.Dispose()
                For Each marker As Marker In _smallMarkers
                    RemoveHandler marker.PropertyChanged, AddressOf Element_PropertyChanged
                    RemoveHandler marker.ElementPainting, AddressOf SmallMarkers_ElementPainting
                    RemoveHandler marker.ElementPainted, AddressOf SmallMarkers_ElementPainted
                    marker.Dispose()
                Next
                For Each marker As Marker In _bigMarkers
                    RemoveHandler marker.PropertyChanged, AddressOf Element_PropertyChanged
                    RemoveHandler marker.ElementPainting, AddressOf BigMarkers_ElementPainting
                    RemoveHandler marker.ElementPainted, AddressOf BigMarkers_ElementPainted
                    marker.Dispose()
                Next
                For Each symbol As Symbol In _symbols
                    RemoveHandler symbol.PropertyChanged, AddressOf Element_PropertyChanged
                    RemoveHandler symbol.ElementPainting, AddressOf Symbols_ElementPainting
                    RemoveHandler symbol.ElementPainted, AddressOf Symbols_ElementPainted
                    symbol.Dispose()
                Next
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'UpdateTimer
        '
        Me.UpdateTimer.Enabled = True
        '
        'Clock2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.DoubleBuffered = True
        Me.Name = "Clock2"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents UpdateTimer As System.Windows.Forms.Timer

End Class
