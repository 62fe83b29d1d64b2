#Region " Imports "

Imports System.Text

#End Region

Namespace UtilityLibrary

    ''' <summary>
    ''' String Document Class.
    ''' </summary>
    ''' <remarks>
    ''' Same as CodeDom except based on a String.
    ''' </remarks>
    Public Class StringDoc

#Region " Private Members "

        ' This private member stores the current text.
        Private _Text As String

        ' This private member stores the editing state.
        Private _Editing As Boolean

#End Region

#Region " Accesors "

        ''' <summary>
        ''' Gets a value indicating whether this StringDoc instance is editing.
        ''' </summary>
        ''' <value>
        ''' <c>True</c> if editing; otherwise, <c>False</c>.
        ''' </value>
        Public ReadOnly Property Editing As Boolean
            Get
                Return _Editing
            End Get
        End Property

        ''' <summary>
        ''' Sets or returns the String.
        ''' </summary>
        ''' <value> The String. </value>
        ''' <returns> The String. </returns>
        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(ByVal value As String)
                _Text = value
            End Set
        End Property

#End Region

#Region " Public Methods "

        ''' <summary>
        ''' Starts the String Document.
        ''' </summary>
        Public Sub StartDoc()

            _Editing = True

        End Sub

        ''' <summary>
        ''' Ends the String Document.
        ''' </summary>
        ''' <returns> The String. </returns>
        Public Function EndDoc() As String

            _Editing = False

            Return _Text

        End Function

        ''' <summary>
        ''' Clears the String Document.
        ''' </summary>
        Public Sub Clear()

            _Text = Nothing

        End Sub

        ''' <summary>
        ''' Writes text to the String Document.
        ''' </summary>
        ''' <param name="txt"> The String. </param>
        Public Sub Write(Optional ByVal txt As String = "")

            If _Editing Then

                Dim sb As New StringBuilder(_Text)
                sb.Append(txt)
                _Text = sb.ToString

            End If

        End Sub

        ''' <summary>
        ''' Writes a line to the String Document.
        ''' </summary>
        ''' <param name="txt"> The String. </param>
        Public Sub WriteLine(Optional ByVal txt As String = "")

            If _Editing Then

                Dim sb As New StringBuilder(_Text)
                sb.AppendLine(txt)
                _Text = sb.ToString

            End If

        End Sub

        ''' <summary>
        ''' Saves the String Document.
        ''' </summary>
        ''' <param name="txt"> The String. </param>
        Public Sub Save(ByVal txt As String)

            If _Editing Then

                Me.EndDoc()

                Me._Text = txt

            End If

        End Sub

#End Region

    End Class

End Namespace
