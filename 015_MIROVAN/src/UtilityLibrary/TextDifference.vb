Option Explicit On
Option Strict On

Imports System.Collections
Imports System.Runtime.InteropServices


Namespace UtilityLibrary
    ''' <summary>
    ''' Compares two IDiffList sequences at a chosen DiffLevel and holds the states and results.
    ''' </summary>
    Public Class TextDifference

#Region "Member Variables"
        Private _TextFile1 As IDiffList
        Private _TextFile2 As IDiffList
        Private _ResultSet As ArrayList
        Private _CompareLevel As DiffLevel
        Private _DiffData As DiffStateList
#End Region

#Region "Methods"
        ''' <summary>
        ''' With no Return statement, this Visual Basic function yields Integer's default, so it
        ''' gives 0 for every i, j and n1.
        ''' </summary>
        Private Function GetCacheIndex(
                                          ByVal i As Integer,
                                          ByVal j As Integer,
                                          ByVal n1 As Integer) As Integer
        End Function

        ''' <summary>
        ''' The body is empty, so calling this changes no field and has no effect for any state or
        ''' index values.
        ''' </summary>
        Private Sub DiffNoteMove(
                                    ByVal state As DiffState,
                                    ByVal i As Integer,
                                    ByVal j As Integer,
                                    ByVal ni As Integer,
                                    ByVal nj As Integer)
        End Sub

        ''' <summary>
        ''' With an empty body, calling this with any four indices leaves every field as it was.
        ''' </summary>
        Private Sub Delete(
                              ByVal i1 As Integer,
                              ByVal j1 As Integer,
                              ByVal i2 As Integer,
                              ByVal j2 As Integer
                          )
        End Sub

        ''' <summary>
        ''' No value is assigned or returned, so this yields Double's default of 0.0 for any two
        ''' lists and any level.
        ''' </summary>
        Public Function Compare(
                                   ByVal textFile1 As IDiffList,
                                   ByVal textFile2 As IDiffList,
                                 ByVal compareLevel As DiffLevel) As Double
        End Function

        ''' <summary>
        ''' Calling this overload gives 0.0, as no value is assigned.
        ''' </summary>
        Public Function Compare(ByVal textFile1 As IDiffList, ByVal textFile2 As IDiffList) As Double
        End Function

        ''' <summary>
        ''' compareLevel defaults to CompareMethod.Text, which is Visual Basic's case-insensitive
        ''' comparison mode. CompareMethod.Binary compares by character code.
        ''' </summary>
        Public Function CompareFiles(ByVal filename1 As String, ByVal filename2 As String, Optional ByVal compareLevel As CompareMethod = CompareMethod.Text) As ArrayList
        End Function

        ''' <summary>
        ''' Every call gives True; moveList, state, i, j and k are not read, so the result cannot
        ''' tell one case from another.
        ''' </summary>
        Private Function IsMove(
                                   ByVal moveList As ArrayList,
                                   ByVal state As Integer,
                                   ByVal i As Integer,
                                   ByVal j As Integer,
                                   ByVal k As Integer) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Callers must test for Nothing before iterating, because this returns Nothing.
        ''' </summary>
        Public Function DiffReport() As ArrayList
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
