Imports System.Text.RegularExpressions

Namespace DirReader.DataConvertor

    ''' <summary>
    ''' Every member is Shared, so the shared constructor below builds all the regexes once, before
    ''' the first use of the class.
    ''' </summary>
    Public NotInheritable Class CSV

        ''' <summary>
        ''' useFirstLineColumnNames defaults to True. Callers receive Nothing and must test for it
        ''' before loading the result as XML.
        ''' </summary>
        Public Shared Function CSVToXML(ByVal s As String, Optional ByVal useFirstLineColumnNames As Boolean = True) As String
            Return Nothing
        End Function

        Private Shared Sub Reset()
        End Sub

        Private Shared Sub ParseContent(ByVal content As Object)
        End Sub

        ''' <summary>
        ''' These are assigned only in the shared constructor, so each one is set before any Shared
        ''' member runs.
        ''' </summary>
        Private Shared matchRowRx As Regex
        Private Shared columnsRx As Regex
        Private Shared valueExtractionRx As Regex
        Private Shared firstLineRx As Regex
        Private Shared lineDelim As String()

        ''' <summary>
        ''' The column and row regexes hardcode the comma and the double quote in their patterns.
        ''' Changing separator or textQualifier therefore does not change how lines are split.
        ''' </summary>
        Private Shared separator As Char = ","c
        ''' <summary>
        ''' This is the value separator starts with, kept as a Const so it can be compared or
        ''' restored.
        ''' </summary>
        Public Const DefaultSeparator As Char = ","c

        Private Shared textQualifier As Char = """"c
        ''' <summary>
        ''' This is the value textQualifier starts with. A doubled qualifier inside a quoted field
        ''' stands for one literal qualifier.
        ''' </summary>
        Public Const DefaultTextQualifier As Char = """"c

        ' Shared constructor for CSV, initialize regex
        Shared Sub New()

            'Comma Will match commas within quotes. If the '"'s never occur in the string this regex will be always true (so every { matches), if they occur in the string, either
            'they are inside quotes, or this means that the last (the starting pattern) quote its an escape character inside a quote
            'In this case will break inmediatly becase the rest of the token mistmach at row matching level
            'Cehcks that the next character its not a comma
            ', -> (?=(?:[^
            '"] |->          [^"]
            '""])*$) ->     Optional string that its not quote or scaped quote, plus a quote ([^"]|""])*"`) plus Any String that it is not the string pattern
            'This regex convers all scenarios (example input and how it would be parsed):
            '	2013,
            '	2013,Jon
            '	2013,"Jon"
            '	2013,"Jon,2"
            '	2013,"Jon"",2"
            'Observe that you never have to deal with problems like:
            '	2013,"Jon",2,Du""""rte !
            '"A1", """,""", "C1", "D""1"
            columnsRx = New Regex(",(?=(?:[^""]|""[^""]*"")*$)", RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)

            ' Parses the first line of a string to determine the pattern  of the column names
            ' This regex uses a negative lookahead 
            ' ((?=") -> Means the whole string most start with quote
            ' |(?!^))           Except for the last case where it can be not a quote, but never a ','
            ' "[^"]*" -> First column its the string piece of text without quotes or the same piece of text but with quotes
            ' )*
            ' [^,"]*?$                 And until the column end finishes (does not allows one comma or one quote character)
            firstLineRx = New Regex("(((?="") *|(?!^) *)(?:""[^""]*""|[^,""]|"""")*?( *?,+ *?|( *?$))){1}?", RegexOptions.IgnoreCase)

            ' Parses a row (or a couple of rows) extracting the column values
            ' This regex uses a negative lookahead 
            ' ((?=,) -> Means whatever comma all rows starts with a single comma
            ' [^,]                                                         And until the 
            ' |,(?=(?:[^"]|"[^"]*")*$)|                        And matches any other comma as long as is not valid comma
            ' ((((?<=,) *|(?!^))*(?:"[^"]*"|[^,"]|"")*?(?: *,+ *|(?= *$)) -> This matches a column that are captured by the comma or the undeniated next column
            ' *$)                                                                          Optional spaces after the last column when reach end of the string (may have spaces till the end)
            ' (?= -> Positive lookahead which closes the processing of anything until next row started:
            '    *$)?(?=[\r\n]+\"[^\"]*)            Hhas spaces till the end of line and expect a line break, that is folowed by a row begin (start by quote, sustring, end quote )
            ' )|                                                        Or we are at the end of string
            ' )*
            matchRowRx = New Regex("(?:(?=,(=( *$))?)|[^,]|,(?=(?:[^""]|""[^""]*"")*$))*( *(?:""[^""]*""|[^,""]|"""")*? *(?:,+|(?= *$))( *$)?(?= *$)?(?=[\r\n]+""[^""]*)|( *$))*", RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)

            ' This is assigned last, so once the shared constructor returns, every Shared regex
            ' field refers to a Regex instance.
            valueExtractionRx = New Regex("", RegexOptions.IgnoreCase)

        End Sub

        ''' <summary>
        ''' Instances carry no state, because every field is Shared.
        ''' </summary>
        Public Sub New()
        End Sub

    End Class

End Namespace
