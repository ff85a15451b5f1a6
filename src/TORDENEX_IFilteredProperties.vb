Imports System.ComponentModel

Public Interface TORDENEX_IFilteredProperties

    'Create a FilterSpec type to specify
    '  what categories and properties to show or hide
    Function GetFilterSpec() As FilterSpec

    ''' <summary>
    ''' Tells the property grid which properties to show. The checks run in a fixed order, and a
    ''' later one overrides an earlier one: category include, category exclude, property include,
    ''' property exclude.
    ''' </summary>
    Structure FilterSpec

        Public categories_included() As String
        Public categories_excluded() As String
        Public properties_included() As String
        Public properties_excluded() As String
        ''' <summary>
        ''' True hides every property unless something includes it. False shows every property
        ''' unless something excludes it.
        ''' </summary>
        Public initiallyEmpty As Boolean

        Public Shared Function FilterProperties(ByVal obj As TORDENEX_IFilteredProperties, _
                            ByVal properties As PropertyDescriptorCollection) As _
                            PropertyDescriptorCollection

            Dim pd As PropertyDescriptor
            ' A new collection is returned; the one passed in is not changed.
            Dim filtered_properties As New PropertyDescriptorCollection(Nothing)
            Dim fs As FilterSpec = obj.GetFilterSpec()

            For Each pd In properties
                'Determine whether to display this property
                'Don't show any design time or hidden properties
                If pd.DesignTimeOnly = False And pd.IsBrowsable = True Then
                    'Set property to show if not filtering or to
                    '  not show if filtering
                    Dim show As Boolean = Not fs.initiallyEmpty

                    'First check categories
                    'Check if category is in include list
                    If Not fs.categories_included Is Nothing Then
                        ' Names must match exactly, including case.
                        If Array.IndexOf(fs.categories_included, pd.Category) >= 0 Then
                            show = True
                        End If
                    End If

                    'Check if category is in exclude list
                    If Not fs.categories_excluded Is Nothing Then
                        If Array.IndexOf(fs.categories_excluded, pd.Category) >= 0 Then
                            show = False
                        End If
                    End If

                    'Second check properties 
                    'Properties can be specified in two formats:
                    '  "category.property", i.e, Behavior.Aggressive will
                    '    show the Aggressive property only if it is listed
                    '    in the Behavior category 
                    '  "property", i.e, Aggressive will show every property
                    '   named Aggressive regardless of category
                    Dim i As Integer
                    Dim split_index() As String
                    ' This runs after the category checks, so a named property can be shown even
                    ' when its category is excluded. For example, excluding "Behavior" and
                    ' including "Behavior.Aggressive" shows only Aggressive from Behavior.
                    If Not fs.properties_included Is Nothing Then
                        For i = 0 To (fs.properties_included.Length - 1)
                            ' Only the first two parts are used: "a.b.c" matches category a and
                            ' property b.
                            split_index = fs.properties_included(i).Split(New Char() {"."c})
                            If split_index.Length > 1 Then
                                ' abc.xyz
                                If pd.Category.Equals(split_index(0)) And pd.Name.Equals(split_index(1)) Then
                                    show = True
                                    Exit For
                                End If
                            Else
                                ' xyz
                                If pd.Name.Equals(fs.properties_included(i)) Then
                                    show = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    ' This runs last, so a property that is both included and excluded stays
                    ' hidden.
                    If Not fs.properties_excluded Is Nothing Then
                        For i = 0 To (fs.properties_excluded.Length - 1)
                            split_index = fs.properties_excluded(i).Split(New Char() {"."c})
                            If split_index.Length > 1 Then
                                ' abc.xyz
                                If pd.Category.Equals(split_index(0)) And pd.Name.Equals(split_index(1)) Then
                                    show = False
                                    Exit For
                                End If
                            Else
                                ' xyz
                                If pd.Name.Equals(fs.properties_excluded(i)) Then
                                    show = False
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    If show Then
                        filtered_properties.Add(pd)
                    End If

                End If
            Next
            Return filtered_properties
        End Function

    End Structure

End Interface
