#Region " Imports "

Imports System.Text.RegularExpressions

#End Region

Namespace UtilityLibrary

    ''' <summary> 
    ''' Represents String Formatting in different Cases. 
    ''' </summary> 
    Public Class StringCase

#Region " Private Variables "

        ' This private member stores a separator.
        Private Shared Separator As String = String.Empty

#End Region

#Region " Public Methods "

        ''' <summary> 
        ''' Formats the string specifying a format case (Upper, Lower, Title, Mixed Word). 
        ''' </summary> 
        ''' <param name="s">A String.</param> 
        ''' <param name="c">A Case value or the name of a Case value.</param> 
        ''' <returns>A String.</returns> 
        Public Shared Function Format(ByVal s As String, ByVal c As Object) As String

            If c.GetType Is GetType([Case]) Then
                Return StringCase.Format(s, DirectCast(c, [Case]))
            Else
                Return StringCase.Format(s, DirectCast([Enum].Parse(GetType([Case]), c.ToString, True), [Case]))
            End If

        End Function

        ''' <summary> 
        ''' Formats the string specifying a format case (Upper, Lower, Title, Mixed Word). 
        ''' </summary> 
        ''' <param name="s">A String.</param> 
        ''' <param name="c">A Case value.</param> 
        ''' <returns>A String.</returns> 
        Public Shared Function Format(ByVal s As String, ByVal c As [Case]) As String

            If s = Nothing Then
                Return s
            End If

            Select Case c

                Case [Case].Lower : Return s.ToLower
                Case [Case].Upper : Return s.ToUpper
                Case [Case].Title : Return StrConv(s, VbStrConv.ProperCase)
                Case [Case].Word : Return Format(s, [Case].Mixed_Word_Lower)
                Case [Case].Camel_Lower : Return Format(s, [Case].Camel_Lower, Nothing, Nothing, Nothing)
                Case [Case].Camel_Upper : Return Format(s, [Case].Camel_Upper, Nothing, Nothing, Nothing)
                Case [Case].Mixed_Word_Lower : Return Format(s, [Case].Mixed_Word_Lower, New Regex("\w+[,;:!_#$%&/|\?\-\@\«\»\u201C\u201D\u2018\u2019\'\'\(\)\[\]\{\}\*\+\r\n]*"), Nothing, Nothing)
                Case [Case].Mixed_Word_Upper : Return Format(s, [Case].Mixed_Word_Upper, New Regex("\w+[,;:!_#$%&/|\?\-\@\«\»\u201C\u201D\u2018\u2019\'\'\(\)\[\]\{\}\*\+\r\n]*"), Nothing, Nothing)
                Case [Case].Mixed_TitleLower : Return Format(s, [Case].Mixed_TitleLower, New Regex("[\w+]\s[\w+]\s"), Nothing, Nothing)
                Case [Case].Mixed_TitleUpper : Return Format(s, [Case].Mixed_TitleUpper, New Regex("[\w+]\s[\w+]\s"), Nothing, Nothing)
                Case [Case].Toggle : Return Regex.Replace(s.ToUpper, "\b\w", Function(m As Match) m.Value.ToLower)
                Case [Case].Inverted : Return New String(s.Select(Function(ch) If(Char.IsUpper(ch), Char.ToLower(ch), Char.ToUpper(ch))).ToArray)

            End Select

            Return Nothing

        End Function

        ''' <summary> 
        ''' Formats the string specifying a match replace String with a format case. 
        ''' </summary> 
        ''' <param name="s">A String.</param> 
        ''' <param name="c">A Case value.</param> 
        ''' <param name="r">A Regex object with a regular expression pattern to match.</param> 
        ''' <param name="e">Any string.</param> 
        ''' <param name="o">A null or some regex options.</param> 
        ''' <returns>A String.</returns> 
        Public Shared Function Format(ByVal s As String, _
                                      ByVal c As [Case], _
                                      ByVal r As Regex, _
                                      ByVal e As String, _
                                      ByVal o As RegexOptions) As String

            Select Case c

                Case [Case].Title : Return r.Replace(s.ToLower, Function(m As Match) [StringCase].Format(m.Value, [Case].Upper))
                Case [Case].Mixed_Word_Lower : Return r.Replace(s.ToLower, Function(m As Match) _
                                                                               m.Value.Substring(0, 1).ToUpper & _
                                                                               m.Value.Substring(1))

                Case [Case].Mixed_Word_Upper : Return r.Replace(s.ToLower, Function(m As Match) _
                                                                               m.Value.Substring(0, 1).ToUpper & _
                                                                               m.Value.Substring(1).ToUpper)

                Case [Case].Mixed_TitleLower : Return r.Replace(s.ToLower, Function(m As Match) m.Value.ToUpper)
                Case [Case].Mixed_TitleUpper : Return r.Replace(s.ToLower, Function(m As Match) m.Value.ToUpper)
                Case [Case].Camel_Lower
                    Dim camel As String = Format(s.ToLower, [Case].Word).Replace(" ", String.Empty)
                    Return If(camel.Length > 0, Char.ToLower(camel(0)) & camel.Substring(1), camel)
                Case [Case].Camel_Upper : Return Format(s, [Case].Word).Replace(" ", String.Empty)
                Case Else : Return Nothing

            End Select

        End Function

#End Region

#Region " Enumerators "

        ''' <summary>
        ''' The String Cases.
        ''' </summary>
        Public Enum [Case]

            Lower = 0
            Upper = 1
            Title = 2
            Word = 3
            Camel_Lower = 4
            Camel_Upper = 5
            Mixed_TitleLower = 6
            Mixed_TitleUpper = 7
            Mixed_Word_Lower = 8
            Mixed_Word_Upper = 9
            Toggle = 10
            Inverted = 11

        End Enum

#End Region

    End Class

End Namespace
