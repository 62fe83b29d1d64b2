Imports System.Runtime

Imports System.Windows.Forms
Imports System.ComponentModel
Imports MIROVAN.EnhControls
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

<LicenseProvider(GetType(MIROVAN.SecClass.ZalvoRaTrial))>
Partial Public Class JSonTreeView
    Inherits XMLTreeView

#Region "Initialization"
    Shared Sub New()
        LicenseManager.Validate(GetType(JSonTreeView))
    End Sub

    ''' <summary>
    ''' Inherits from treeview. We need to keep as much code identical to tree view class as possible to prevent problems with the underlying the treeview
    ''' </summary>
    ''' <remarks>The reason we inherit from this treeview is soley because the treeview displays both XML and JSon nodes.</remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "JSon Methods"
    Public Sub LoadJson(ByVal jsonString As String)
        ' The tree is emptied before parsing, so input that fails to parse leaves it empty and the
        ' exception reaches the caller.
        m_StructureTreeView.Nodes.Clear()

        ' JObject.Parse accepts only a JSON object at the root; a root array or plain value
        ' throws.
        Dim json As JObject = JObject.Parse(jsonString)
        Me.AddObjectNodes(json, "", m_StructureTreeView.Nodes)
        m_StructureTreeView.ExpandAll()
    End Sub
#End Region


#Region "Private Methods"


    ''' <summary>
    ''' Walks the properties of an object and gives each a dotted path. Nested objects go into the
    ''' same collection, so depth shows only in the path.
    ''' </summary>
    Public Sub AddObjectNodes(ByVal jObj As JObject, ByVal parentPath As String, ByVal nodes As TreeNodeCollection)

        For Each token As JToken In jObj.Children()

            Dim property_token As JProperty = TryCast(token, JProperty)

            If property_token IsNot Nothing Then 'a property

                Dim field_token As Linq.JToken = Nothing
                Dim array_token As Linq.JArray = Nothing
                Dim o_token As Linq.JObject = Nothing

                Dim this_path As String = parentPath
                ' A top-level "id" stays "id"; under "order" it becomes "order.id".
                this_path &= IIf(this_path <> "", ".", "") & property_token.Name


                ' An exception anywhere under one property is dropped here, so its sibling
                ' properties are still walked.
                Try
                    field_token = property_token.Value


                    If TypeOf field_token Is JObject Then
                        o_token = field_token
                        Me.AddObjectNodes(o_token, this_path, nodes)

                    ElseIf TypeOf field_token Is JArray Then
                        array_token = field_token

                        AddArrayNodes(array_token, this_path, nodes)
                    Else
                        AddValueNodes(field_token, this_path, nodes)
                    End If
                Catch ex As Exception

                End Try

                Continue For

            ElseIf TypeOf token Is JArray Then ' we always treat an array as a sub node

                Dim array_token As JArray = token

                AddArrayNodes(array_token, parentPath, nodes)

                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Adds nothing for Nothing or an empty array.
    ''' </summary>
    Private Sub AddArrayNodes(ByVal jArray As JArray, ByVal parentPath As String, ByVal nodes As TreeNodeCollection)

        If jArray IsNot Nothing Then

            For index As Integer = 0 To jArray.Count - 1
                Dim token As JToken = jArray(index)


                Dim property_token As JProperty = TryCast(token, JProperty)

                If property_token IsNot Nothing Then 'a property
                    Dim field_token As JToken = Nothing

                    Dim o_token As JObject = Nothing

                    Dim this_path As String = parentPath

                    ' Element 2 of "items" gives "items(2)", and a property inside it then gives
                    ' "items(2).name".
                    this_path &= "(" & index & ")"

                    this_path &= IIf(this_path <> "", ".", "") & property_token.Name


                    Try
                        field_token = property_token.Value


                        If TypeOf field_token Is JObject Then
                            o_token = field_token
                            AddObjectNodes(o_token, this_path, nodes)
                        Else
                            AddValueNodes(field_token, this_path, nodes)
                        End If
                    Catch ex As Exception

                    End Try

                    Continue For

                ElseIf TypeOf token Is JObject Then 'a object in an array

                    Dim o_token As JObject = token

                    Dim this_path As String = parentPath
                    ' Object elements carry the indexed path, so their properties become e.g.
                    ' "items(0).sku".
                    this_path &= "(" & index & ")"

                    AddObjectNodes(o_token, this_path, nodes)
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' A plain value ends a path: it gets a node named and titled by that path, holding the value.
    ''' </summary>
    Private Sub AddValueNodes(ByVal jValue As JToken, ByVal parentPath As String, ByVal nodes As TreeNodeCollection)

        Dim node As TreeNode = nodes.Add(parentPath, parentPath)
        node.Tag = jValue

    End Sub
#End Region


End Class
