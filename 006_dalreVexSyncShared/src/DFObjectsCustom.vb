' Mirrors an object's public fields, found by reflection, into form data. One pass registers
' groups and items in a DFTemplate, and the other emits responses into a DFObjects.Submission.
' Both passes walk the fields recursively along the same path and build names the same way: the
' root is Prefix_TypeName, then _FieldName for leaf items and primitive lists, _ElementTypeName
' for groups made from List(Of class), and _FieldTypeName when entering a nested object. A field's
' type counts as a leaf or list when it lives in the same module as Object; any other type is a
' composite whose fields are walked in turn.
Imports System.Reflection
Imports System.Runtime.CompilerServices

Imports dalreVex.Sync.Utilities
Imports dalreVex.Sync.Model

Public Class DFObjectsCustom
    ''' <summary>
    ''' Entry point for building a template. It visits the public fields of o's runtime type under
    ''' one root name. For example, Prefix "P" and an Order object give the root "P_Order".
    ''' </summary>
    Public Shared Sub AddUninitializedObjectFieldsToTemplate(ByVal o As Object,
                                                             ByRef Template As DFTemplate,
                                                             ByVal Prefix As String)
        Dim baseName As String = Prefix & "_" & o.GetType.Name
        For Each field As FieldInfo In o.GetType.GetFields
            ProcessFieldToTemplate(o, field, baseName, Template)
        Next
    End Sub

    ''' <summary>
    ''' Entry point for submissions, using the same root name as the template pass. With
    ''' FromTemplate True, scalar responses carry no value and empty lists are padded with two blank
    ''' entries, which gives a skeleton submission.
    ''' </summary>
    Public Shared Sub AddInitializedObjectFieldsToSubmission(ByVal o As Object,
                                                             ByRef Submission As DFObjects.Submission,
                                                             ByVal Prefix As String,
                                                             Optional FromTemplate As Boolean = False)
        For Each field As FieldInfo In o.GetType.GetFields
            ProcessFieldToSubmission(o, field, Prefix & "_" & o.GetType.Name, Submission, FromTemplate)
        Next
    End Sub

    Private Shared Sub ProcessFieldToTemplate(ByVal o As Object,
                                              ByVal Field As FieldInfo,
                                              ByVal BaseName As String,
                                              ByRef Template As DFTemplate)
        ' Core-library types are either a List(Of T) or a leaf value. Any other type is a
        ' composite, and its own fields are walked in the Else branch.
        If Field.FieldType.Module Is GetType(Object).Module Then
            If IsGenericList(Field.FieldType) Then
                Dim objType As Type = Field.FieldType.GetGenericArguments()(0)
                ' A list of value types becomes a single item inside a group named after the
                ' containing base, so the group holds repeats of that one item. The 2 passed here
                ' differs from the 10 used for lists of objects.
                If objType.IsValueType Then
                    'Primitive
                    If Not Template.Groups.ContainsKey(BaseName) Then
                        Dim gi As New TemplateGroup(BaseName,
                                                    2,
                                                    False,
                                                    False)
                        Template.Groups.Add(BaseName, gi)
                    End If

                    Dim itemName As String = BaseName & "_" & Field.Name
                    If Not Template.Items.ContainsKey(itemName) Then
                        Template.Items.Add(itemName,
                                           New TemplateItem(itemName, GetTemplateType(objType)))
                    End If
                Else
                    ' Example: base "P_Order" with a field Lines As List(Of Line) gives group
                    ' "P_Order_Line". A field Line.Qty As Integer then becomes item
                    ' "P_Order_Line_Qty".
                    Dim groupName As String = BaseName & "_" & objType.Name
                    If Not Template.Groups.ContainsKey(groupName) Then
                        Dim gi As New TemplateGroup(groupName,
                                                    10,
                                                    False,
                                                    False)
                        Template.Groups.Add(groupName, gi)
                    End If

                    For Each fi As FieldInfo In objType.GetFields
                        ' No list value is read here, so a fresh instance stands in for the
                        ' element. objType therefore needs a public parameterless constructor.
                        ' Composites nested inside the element are walked only if that default
                        ' instance has them set, because of the Nothing check below.
                        ProcessFieldToTemplate(Activator.CreateInstance(objType), fi, groupName, Template)
                    Next
                End If
            Else
                Dim itemName As String = BaseName & "_" & Field.Name
                If Not Template.Items.ContainsKey(itemName) Then
                    Template.Items.Add(itemName,
                                       New TemplateItem(itemName, GetTemplateType(Field.FieldType)))
                End If
            End If

        Else
            ' Here o is the parent, and its field value becomes the object for the inner fields.
            ' When o is Nothing the inner fields are skipped, so a null nested object adds nothing
            ' to the template.
            For Each fi As FieldInfo In Field.FieldType.GetFields
                If o IsNot Nothing Then _
                    ProcessFieldToTemplate(Field.GetValue(o), fi, BaseName & "_" & Field.FieldType.Name, Template)
            Next

        End If
    End Sub

    Private Shared Function GetList(Of T)(o As Object) As List(Of T)
        Return TryCast(o, IEnumerable(Of T))
    End Function

    Private Shared Sub ProcessFieldToSubmission(ByVal o As Object,
                                                ByVal Field As FieldInfo,
                                                ByVal BaseName As String,
                                                ByRef Submission As DFObjects.Submission,
                                                ByVal FromTemplate As Boolean)
        ' With FromTemplate, a Nothing object is still walked so that the skeleton includes every
        ' item.
        If o IsNot Nothing Or FromTemplate Then
            If Field.FieldType.Module Is GetType(Object).Module Then
                If IsGenericList(Field.FieldType) Then
                    Dim objType As Type = Field.FieldType.GetGenericArguments()(0)

                    Dim objList As List(Of Object)
                    ' Only Boolean, Integer, Long and Double lists are copied. A list of any other
                    ' value type leaves objList empty, so it emits nothing unless FromTemplate
                    ' pads it.
                    If objType.IsValueType Then 'ObjectList is a primitive
                        objList = New List(Of Object)
                        Select Case objType
                            Case GetType(Boolean)
                                Dim boolList As List(Of Boolean) = Field.GetValue(o)
                                For Each i As Boolean In boolList
                                    objList.Add(i)
                                Next

                            Case GetType(Integer)
                                Dim intList As List(Of Integer) = Field.GetValue(o)
                                For Each i As Integer In intList
                                    objList.Add(i)
                                Next

                            Case GetType(Long)
                                Dim lngList As List(Of Long) = Field.GetValue(o)
                                For Each i As Long In lngList
                                    objList.Add(i)
                                Next

                            Case GetType(Double)
                                Dim dblList As List(Of Double) = Field.GetValue(o)
                                For Each i As Double In dblList
                                    objList.Add(i)
                                Next
                        End Select

                    Else 'Not a primitive; repeating groups
                        ' Element objects are copied into a list of Object so the loop below can
                        ' iterate them the same way as the primitive case.
                        objList = TryCast(Field.GetValue(o), IEnumerable(Of Object)).Cast(Of Object).ToList
                    End If

                    ' Two default instances give a blank template two repeats. For value types
                    ' these defaults are 0 or False, and their CStr text is sent as the response
                    ' value.
                    If FromTemplate AndAlso objList.Count = 0 Then
                        For i As Integer = 0 To 1
                            Dim toAdd As Object = Activator.CreateInstance(objType)
                            objList.Add(toAdd)
                        Next
                    End If

                    For Each objListValue As Object In objList
                        If objType.IsValueType Then 'It's a primitive
                            ' Each primitive value opens and closes its own group occurrence,
                            ' named after the base and holding one response, while the group's
                            ' count is the whole list length. For example, a List(Of Integer)
                            ' holding 3 and 5 gives two occurrences, with responses "3" and "5".
                            Dim tg As New TemplateGroup(BaseName,
                                                        objList.Count,
                                                        False,
                                                        False)
                            Submission.AddGroupResponse(BaseName, tg)
                            Dim itemName As String = BaseName & "_" & Field.Name
                            Submission.AddResponse(New DFObjects.Response(itemName, CStr(objListValue)), False)
                            Submission.EndCurrentGroupResponse(False, False)
                        Else 'Not a primitive; make repeating groups
                            Dim objTypeGroupName As String = BaseName & "_" & objType.Name
                            Dim tg As New TemplateGroup(objTypeGroupName,
                                                        objList.Count,
                                                        False,
                                                        False)
                            Submission.AddGroupResponse(objTypeGroupName, tg)
                            ' Each element's fields are written inside that element's own group
                            ' occurrence, recursing with the element as the object.
                            For Each fi As FieldInfo In objType.GetFields
                                ProcessFieldToSubmission(objListValue, fi, objTypeGroupName, Submission, FromTemplate)
                            Next
                            Submission.EndCurrentGroupResponse(False, False)
                        End If
                    Next


                Else 'Not a generic List
                    Dim ItemName As String = BaseName & "_" & Field.Name
                    ' Skeleton responses carry only the item name, while real submissions send
                    ' CStr of the field value.
                    If FromTemplate Then
                        Submission.AddResponse(New DFObjects.Response(ItemName), False)
                    Else
                        Submission.AddResponse(New DFObjects.Response(ItemName, CStr(Field.GetValue(o))), False)
                    End If
                End If
            Else 'Not a commonLanguageRuntimeLibrary object
                For Each fi As FieldInfo In Field.FieldType.GetFields
                    ' This builds the same nested name as the template pass's composite branch, so
                    ' nested responses line up with the template's nested items.
                    ProcessFieldToSubmission(Field.GetValue(o), fi, BaseName & "_" & Field.FieldType.Name, Submission, FromTemplate)
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the form item type by TypeCode. Int64, Double, Single and String all fall through to
    ''' text, so a Long field becomes a text item while a Short becomes integer.
    ''' </summary>
    Private Shared Function GetTemplateType(ByVal Type As System.Type) As SharedConstants.TemplateItemType
        Select Case Type.GetTypeCode(Type)
            Case TypeCode.Boolean
                Return SharedConstants.TemplateItemType.checkbox
            Case TypeCode.DateTime
                Return SharedConstants.TemplateItemType.datestamp
            Case TypeCode.Decimal
                Return SharedConstants.TemplateItemType.decimalnumber
            Case TypeCode.Int16, TypeCode.Int32
                Return SharedConstants.TemplateItemType.[integer]
            Case Else
                Return SharedConstants.TemplateItemType.text
        End Select
    End Function


    ''' <summary>
    ''' Matches only a constructed List(Of T). Arrays and other collection types are not lists here
    ''' and fall through to the leaf or composite branches.
    ''' </summary>
    Private Shared Function IsGenericList(ByVal Type As Type) As Boolean
        Return Type.IsGenericType AndAlso Type.GetGenericTypeDefinition Is GetType(List(Of ))
    End Function

End Class
