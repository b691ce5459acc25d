' Builds an in-memory tree for one form submission from a flat stream of keyed answers, checked
' against a template. Submission keeps a cursor, CurrentGroup, into a tree of GroupResponse nodes.
' AddGroupResponse opens a child group under the cursor and moves the cursor into it, AddResponse
' stores each answer in whatever group the cursor points at, and EndCurrentGroupResponse closes
' that group and moves back to its parent. Callers must therefore match every group they open with
' an end call, or later answers land in the wrong group. With Expand, some answers also produce
' derived answers in small wrapper groups, and Flatten finally suffixes grouped keys with 1-based
' positions.
Option Explicit On

Imports dalreVex.Sync.Model.SharedConstants

Public Class DFObjects

    ''' <summary>
    ''' Holds one submission's top-level answers and groups plus the cursor state used while they
    ''' are being added; the Private fields below are that state.
    ''' </summary>
    Public Class Submission
        Public RecordID As String
        Public RecordNumber As Integer
        Public PhoneNumber As String
        Public RecordKey As String
        Public EditDateString As String
        Public CreateDate As DateTime
        Public ReceiveDate As DateTime
        Public RequestRecordId As String


        Public Responses As New List(Of Response)()
        Public GroupResponses As New List(Of GroupResponse)()

        Public Template As dalreVex.Sync.Shared.DFTemplate


        ''' <summary>
        ''' Per-name counters for groups opened at top level; each value is the last index handed
        ''' out for that name.
        ''' </summary>
        Private GroupDictionary As New Dictionary(Of String, Integer)
        Private CurrentGroup As GroupResponse
        ''' <summary>
        ''' Template of the group most recently opened by AddGroupResponse; EndCurrentGroupResponse
        ''' passes it to ExplodeGroup.
        ''' </summary>
        Private CurrentTemplateGroup As TemplateGroup

        ''' <summary>
        ''' When set, answers that arrived without a value get sample values, so a template can be
        ''' shown with data.
        ''' </summary>
        Private FromTemplate As Boolean
        Private UseLocalTime As Boolean
        Private DateFormat As String
        Private CalculatedDateFormat As String

        Private JobID As Guid


        ''' <summary>
        ''' The three settings are read once here from the shared Vars instance, so later changes to
        ''' those settings do not affect this submission.
        ''' </summary>
        Public Sub New(Template As DFTemplate, FromTemplate As Boolean, JobID As Guid)
            Me.Template = Template
            Me.FromTemplate = FromTemplate
            UseLocalTime = Vars.Inst.Vals.SubmissionUseLocalTime
            DateFormat = Vars.Inst.Vals.DateFormat
            CalculatedDateFormat = Vars.Inst.Vals.CalculatedDateFormat
            Me.JobID = JobID
        End Sub

        Public Overrides Function ToString() As String
            Return RecordID
        End Function

        ''' <summary>
        ''' In VB an unset (Nothing) string compares equal to "", so Title falls back to RecordID
        ''' both when it was never set and when it was set to empty.
        ''' </summary>
        Private _Title As String
        Public Property Title As String
            Get
                If _Title = "" Then
                    Return RecordID
                Else
                    Return _Title
                End If
            End Get
            Set(value As String)
                _Title = value
            End Set
        End Property

        Public ReadOnly Property HasCurrentGroup As Boolean
            Get
                If CurrentGroup Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property

        ''' <summary>
        ''' Moves the cursor directly; unlike AddGroupResponse it leaves CurrentTemplateGroup
        ''' unchanged and adds the group to no list.
        ''' </summary>
        Public Sub SetCurrentGroup(Group As GroupResponse)
            CurrentGroup = Group
        End Sub

        ''' <summary>
        ''' Opens a new group under the cursor and makes it current. The index counts earlier groups
        ''' with the same name under the same parent: the first "Items" gets 0, the next 1, and so
        ''' on.
        ''' </summary>
        Public Sub AddGroupResponse(Name As String, TemplateGroup As TemplateGroup)
            Dim GroupIndex = 0
            ' Counters for top-level groups live on the Submission and counters for nested groups
            ' live on the parent group, so numbering restarts under each parent.
            If CurrentGroup Is Nothing Then
                If GroupDictionary.ContainsKey(Name) Then
                    GroupIndex = GroupDictionary(Name) + 1
                    GroupDictionary(Name) = GroupIndex
                Else
                    GroupDictionary.Add(Name, 0)
                End If
            Else
                If CurrentGroup.GroupDictionary.ContainsKey(Name) Then
                    GroupIndex = CurrentGroup.GroupDictionary(Name) + 1
                    CurrentGroup.GroupDictionary(Name) = GroupIndex
                Else
                    CurrentGroup.GroupDictionary.Add(Name, 0)
                End If
            End If
            ' The cursor is passed as the parent, so ending this group later returns the cursor to
            ' where it was before.
            Dim Group As New GroupResponse(Name, TemplateGroup, CurrentGroup, GroupIndex)
            If CurrentGroup Is Nothing Then
                GroupResponses.Add(Group)
            Else
                CurrentGroup.GroupResponses.Add(Group)
            End If
            ' From here on, SaveResponse puts answers into this group until
            ' EndCurrentGroupResponse or ExplodeGroup moves the cursor back up.
            CurrentGroup = Group
            CurrentTemplateGroup = TemplateGroup
        End Sub

        ''' <summary>
        ''' Stores one answer, shaped by its template item. Nothing is stored when there is no
        ''' template or when the key is not a template item; that case is only logged in debug mode.
        ''' Derived answers from ExpandResponse also pass through here, so each is kept only if the
        ''' template has an item with the derived key.
        ''' </summary>
        Public Sub AddResponse(Response As Response, Expand As Boolean)
            If Template IsNot Nothing Then
                If Template.Items.ContainsKey(Response.Key) Then
                    Dim TemplateItem = Template.Items(Response.Key)
                    ' Grid column-header items are dropped entirely and never stored.
                    If TemplateItem.ConvertGrid AndAlso TemplateItem.ConvertGridIsColumnHeader Then Exit Sub
                    ' The type must be set first, because SetTemplateValue picks its sample value
                    ' from the type.
                    Response.SetType(TemplateItem)
                    If FromTemplate Then Response.SetTemplateValue()
                    ' A converted grid answer is renamed to the grid's field name and flagged, so
                    ' ExplodeGroup leaves it out when copying a group.
                    If TemplateItem.ConvertGrid Then
                        Response.Key = TemplateItem.ConvertGridField
                        Response.IsConvertedGrid = True
                    End If
                    ' Opening the grid's start group before the save makes this answer the first
                    ' entry inside that group.
                    If TemplateItem.ConvertGrid AndAlso TemplateItem.ConvertGridStartGroup <> "" Then
                        AddGroupResponse(TemplateItem.ConvertGridStartGroup, Template.Groups(TemplateItem.ConvertGridStartGroup))
                    End If
                    Response.ProcessValue(TemplateItem, UseLocalTime, Expand, CalculatedDateFormat, JobID)

                    ' The answer is saved before it is expanded, so it comes before its derived
                    ' answers in the same group.
                    SaveResponse(Response)
                    If Expand Then ExpandResponse(Response, TemplateItem)
                    ' A grid stop item closes the group only after its own answer and any derived
                    ' answers are stored in it.
                    If TemplateItem.ConvertGrid AndAlso TemplateItem.ConvertGridStopGroup Then
                        EndCurrentGroupResponse(False, False)
                    End If
                Else
                    If Vars.Inst.Debug Then
                        LogHelper.Log("Key not in template: " & Response.Key, "AddResponse", Nothing, TraceEventType.Information)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Derived answers are added with Expand False, so they are never expanded again. Their
        ''' keys are the original key plus a suffix.
        ''' </summary>
        Private Sub ExpandResponse(Response As Response, TemplateItem As TemplateItem)
            Select Case Response.ItemFamily
                Case TemplateItemFamily.Attachment
                    ' Attachments get a "_FileName" answer taken from the value.
                    Dim ResponseFileName = New Response(Response.Key & "_FileName", DFTransform.GetFileNameFromUrl(Response.Value, JobID))
                    AddResponse(ResponseFileName, False)
                Case TemplateItemFamily.System
                    Select Case Response.Key
                        Case "recordid"
                            ' In template mode a fixed sample record id replaces the value before
                            ' the number is extracted from it.
                            If FromTemplate Then Response.Value = "abc$$01234567890123$$Published&&123"
                            Dim ResponseNumber = New Response(Response.Key & "_Number", DFParser.GetNumberFromRecordId(Response.Value))
                            AddResponse(ResponseNumber, False)
                        Case "Date_Created", "Date_Received"
                            ' With UseLocalTime the "_Local" copy takes the value unchanged.
                            ' Otherwise the value is parsed in the current culture and converted
                            ' to local time, and an unparsable value produces no "_Local" answer.
                            If UseLocalTime Then
                                Dim Response_Local = New Response(Response.Key & "_Local", Response.Value)
                                AddResponse(Response_Local, False)
                            Else
                                Dim SubmissionDateTime As DateTime
                                If DateTime.TryParse(Response.Value, SubmissionDateTime) Then
                                    ' ToLocalTime treats a parsed value without an offset as UTC.
                                    ' A value with an offset or "Z" is already local after parsing
                                    ' and is left as it is.
                                    Dim Response_Local = New Response(Response.Key & "_Local", SubmissionDateTime.ToLocalTime().ToString("yyyy-MM-ddTHH:mm:ss.fff"))
                                    AddResponse(Response_Local, False)
                                End If
                            End If
                    End Select
                Case TemplateItemFamily.Special
                    Select Case Response.Type
                        Case TemplateItemType.Location
                            ' Expects exactly four space-separated parts in the order latitude,
                            ' longitude, altitude, accuracy, for example "10.01 10.01 10.01
                            ' 10.01"; the four parts are wrapped in a one-off group named after
                            ' the key.
                            Dim LocationParts() As String = Response.Value.Split(" "c)
                            Dim LocationGroup As TemplateGroup = New TemplateGroup(Response.Key, 1, False, True)
                            AddGroupResponse(Response.Key, LocationGroup)
                            If LocationParts.Count = 4 Then
                                Dim Response_Latitude = New Response(Response.Key & "_Latitude", LocationParts(0))
                                Dim Response_Longitude = New Response(Response.Key & "_Longitude", LocationParts(1))
                                Dim Response_Altitude = New Response(Response.Key & "_Altitude", LocationParts(2))
                                Dim Response_Accuracy = New Response(Response.Key & "_Accuracy", LocationParts(3))
                                AddResponse(Response_Latitude, False)
                                AddResponse(Response_Longitude, False)
                                AddResponse(Response_Altitude, False)
                                AddResponse(Response_Accuracy, False)
                            Else
                                Dim Response_Latitude = New Response(Response.Key & "_Latitude", "")
                                Dim Response_Longitude = New Response(Response.Key & "_Longitude", "")
                                Dim Response_Altitude = New Response(Response.Key & "_Altitude", "")
                                Dim Response_Accuracy = New Response(Response.Key & "_Accuracy", "")
                                AddResponse(Response_Latitude, False)
                                AddResponse(Response_Longitude, False)
                                AddResponse(Response_Altitude, False)
                                AddResponse(Response_Accuracy, False)
                            End If
                            EndCurrentGroupResponse(False, False)
                        Case TemplateItemType.Email
                            ' Splitting "x$$y" on '$' gives {"x", "", "y"}, so part 0 is the email
                            ' and part 2 the comment. Any other part count leaves the answer
                            ' unexpanded and opens no group.
                            Dim EmailCommentParts() As String = Response.Value.Split("$"c)
                            If EmailCommentParts.Count <> 3 Then Exit Sub
                            Dim EmailComponentGroup As TemplateGroup = New TemplateGroup(Response.Key, 1, False, True)
                            AddGroupResponse(Response.Key, EmailComponentGroup)
                            Dim Response_Email = New Response(Response.Key & "_Email", EmailCommentParts(0))
                            Dim Response_Comment = New Response(Response.Key & "_Comment", EmailCommentParts(2))
                            AddResponse(Response_Email, False)
                            AddResponse(Response_Comment, False)
                            EndCurrentGroupResponse(False, False)
                        Case TemplateItemType.MultipleChoice
                            If TemplateItem.Options Is Nothing Then Exit Sub
                            ' In template mode the value becomes the first two option keys joined
                            ' by a space, or only the first key if there is just one option.
                            If FromTemplate Then
                                Dim I As Integer = 0
                                For Each Option_ As KeyValuePair(Of String, String) In TemplateItem.Options
                                    If I = 0 Then Response.Value = Option_.Key
                                    If I = 1 Then
                                        Response.Value = Response.Value & " " & Option_.Key
                                        Exit For
                                    End If
                                    I += 1
                                Next
                            End If
                            Dim MultipleChoiceGroup As TemplateGroup = New TemplateGroup(Response.Key, 1, False, True)
                            AddGroupResponse(Response.Key, MultipleChoiceGroup)
                            ' Selected keys are space-separated and empty entries are dropped; an
                            ' option key that contains a space can never match.
                            Dim Values() As String = Response.Value.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                            Dim Text As String = ""
                            Dim SPValue As String = ""
                            ' Every option produces a "_Selected" and a "_Text" answer, so the
                            ' keys do not depend on the choice. Example: options A→Red and B→Blue
                            ' with value "B" give A_Selected 0, A_Text "", B_Selected 1, B_Text
                            ' Blue, and accumulate Text "Blue;#" and SPValue "B;#".
                            For Each Option_ As KeyValuePair(Of String, String) In TemplateItem.Options
                                If Values.Contains(Option_.Key) Then
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Selected", CStr(1)), False)
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Text", Option_.Value), False)
                                    Text &= Option_.Value & ";#"
                                    SPValue &= Option_.Key & ";#"
                                Else
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Selected", CStr(0)), False)
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Text", ""), False)
                                End If
                            Next
                            ' The two joined ";#" lists are added only when the license has the
                            ' feature tested here.
                            If Vars.Inst.License.Features.HasFlag(Features.ReadWriteSharePoint) Then
                                AddResponse(New Response(Response.Key & "_SPText", Text), False)
                                AddResponse(New Response(Response.Key & "_SPValue", SPValue), False)
                            End If
                            EndCurrentGroupResponse(False, False)
                        Case TemplateItemType.SingleChoice
                            If TemplateItem.Options Is Nothing Then Exit Sub
                            ' In template mode the value becomes the first option key; the loop
                            ' stops on its second pass.
                            If FromTemplate Then
                                Dim I As Integer = 0
                                For Each Option_ As KeyValuePair(Of String, String) In TemplateItem.Options
                                    If I = 0 Then Response.Value = Option_.Key
                                    If I = 1 Then Exit For
                                    I += 1
                                Next
                            End If
                            Dim ListGroup As TemplateGroup = New TemplateGroup(Response.Key, 1, False, True)
                            AddGroupResponse(Response.Key, ListGroup)
                            For Each Option_ As KeyValuePair(Of String, String) In TemplateItem.Options
                                If Response.Value = Option_.Key Then
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Selected", CStr(1)), False)
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Text", Option_.Value), False)
                                Else
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Selected", CStr(0)), False)
                                    AddResponse(New Response(Response.Key & "_" & Option_.Key & "_Text", ""), False)
                                End If
                            Next
                            ' The overall "_Text" is the option's label when the value is an
                            ' option key, and the raw value otherwise.
                            If TemplateItem.Options.ContainsKey(Response.Value) Then
                                AddResponse(New Response(Response.Key & "_Text", TemplateItem.Options(Response.Value)), False)
                            Else
                                AddResponse(New Response(Response.Key & "_Text", Response.Value), False)
                            End If
                            EndCurrentGroupResponse(False, False)
                        Case TemplateItemType.MultipleChoiceComponent
                    End Select
            End Select
        End Sub

        ''' <summary>
        ''' Sends the answer to the group under the cursor, or to the top-level list when no group
        ''' is open.
        ''' </summary>
        Private Sub SaveResponse(Response As Response)
            If CurrentGroup Is Nothing Then
                Responses.Add(Response)
            Else
                CurrentGroup.Responses.Add(Response)
            End If
        End Sub

        ''' <summary>
        ''' Closes the group under the cursor, if there is one, and moves the cursor to its parent.
        ''' With Explode, it then adds copies of the closed group as siblings. With EndAllGroups, it
        ''' keeps closing groups until none is open.
        ''' </summary>
        Public Sub EndCurrentGroupResponse(Optional EndAllGroups As Boolean = False, Optional Explode As Boolean = False)
            If CurrentGroup IsNot Nothing Then
                ' Repeating and single-selection-component groups get a 1-based row answer; for
                ' example the third "Items" group (Index 2) gets "Items__row" = "3".
                If CurrentGroup.TemplateGroup.GroupType.Equals(TemplateGroupType.Repeating) Or CurrentGroup.TemplateGroup.GroupType.Equals(TemplateGroupType.SingleSelectionComponent) Then
                    CurrentGroup.Responses.Add(New Response(CurrentGroup.Name & "__row", CStr(CurrentGroup.Index + 1)))
                End If
                Dim GroupToExplode = CurrentGroup
                ' The cursor moves up before exploding, so the copies are created as siblings of
                ' the closed group, not inside it.
                CurrentGroup = GroupToExplode.ParentGroup
                If Explode Then
                    ' A RepeatCount of N adds N-1 copies, so 3 gives the original plus two copies.
                    ' Their indexes come from the same per-name counters.
                    If GroupToExplode.RepeatCount >= 2 Then
                        For I = 1 To GroupToExplode.RepeatCount - 1
                            ExplodeGroup(GroupToExplode, CurrentTemplateGroup)
                        Next
                    End If
                End If
            End If
            ' Each recursive call also loops until the cursor is empty, so all open groups up to
            ' the top are closed.
            If EndAllGroups Then
                Do Until CurrentGroup Is Nothing
                    EndCurrentGroupResponse(EndAllGroups, Explode)
                Loop
            End If
        End Sub

        ''' <summary>
        ''' Opens a same-named group under the cursor and re-adds copies of the source's answers
        ''' with Expand True. Because they pass through AddResponse again, they are checked against
        ''' the template again. Nested groups are copied the same way, all using the one
        ''' TemplateGroup passed in.
        ''' </summary>
        Private Sub ExplodeGroup(ByRef Group As GroupResponse, TemplateGroup As TemplateGroup)
            AddGroupResponse(Group.Name, TemplateGroup)
            For Each Response In Group.Responses
                If Response.IsConvertedGrid Then Continue For
                AddResponse(New Response(Response.Key, Response.Value, Response.Type, Response.DefaultValue, Response.Currency), True)
            Next
            For I = 0 To Group.GroupResponses.Count - 1
                ExplodeGroup(Group.GroupResponses(I), TemplateGroup)
            Next
            ' The cursor moves back up directly, not through EndCurrentGroupResponse, so no
            ' "__row" answer is added for the copy.
            CurrentGroup = CurrentGroup.ParentGroup
        End Sub

        ''' <summary>
        ''' Rewrites keys in place. Calling it twice appends the suffixes twice, and top-level
        ''' answers outside groups are left unchanged.
        ''' </summary>
        Public Sub Flatten()
            For Each GroupResponse In GroupResponses
                FlattenGroup(GroupResponse)
            Next
        End Sub

        ''' <summary>
        ''' Appends up to three 1-based positions, outermost first. An answer "Qty" in the second
        ''' "Items" group inside the first top-level "Order" group becomes "Qty(1,2)". Deeper groups
        ''' use only their three innermost positions.
        ''' </summary>
        Private Sub FlattenGroup(Group As GroupResponse)
            For Each Response In Group.Responses
                If Group.ParentGroup Is Nothing Then
                    Response.Key &= "(" & Group.Index + 1 & ")"
                Else
                    If Group.ParentGroup.ParentGroup Is Nothing Then
                        Response.Key &= "(" & Group.ParentGroup.Index + 1 & "," & Group.Index + 1 & ")"
                    Else
                        Response.Key &= "(" & Group.ParentGroup.ParentGroup.Index + 1 & "," & Group.ParentGroup.Index + 1 & "," & Group.Index + 1 & ")"
                    End If
                End If
            Next
            For Each SubGroup In Group.GroupResponses
                FlattenGroup(SubGroup)
            Next
        End Sub

    End Class

    ''' <summary>
    ''' One node of the answer tree: its own answers, its child groups, and a link to its parent for
    ''' moving the cursor back up.
    ''' </summary>
    Public Class GroupResponse
        Public Name As String
        Public RepeatCount As Integer
        ''' <summary>
        ''' Zero-based position among groups with the same name under the same parent; "__row"
        ''' answers and Flatten add 1 to it.
        ''' </summary>
        Public Index As Integer
        Public ParentGroup As GroupResponse

        Public Responses As List(Of Response)
        Public GroupResponses As List(Of GroupResponse)

        ''' <summary>
        ''' Per-name counters for child groups; AddGroupResponse uses them when this group is the
        ''' current one.
        ''' </summary>
        Public GroupDictionary As Dictionary(Of String, Integer)

        Public IsConvertedGrid As Boolean

        Public TemplateGroup As TemplateGroup


        ''' <summary>
        ''' RepeatCount and IsConvertedGrid are copied from the template at construction, so
        ''' TemplateGroup must not be Nothing.
        ''' </summary>
        Public Sub New(Name As String, TemplateGroup As TemplateGroup, ParentGroup As GroupResponse, Index As Integer)
            Me.Name = Name
            Me.TemplateGroup = TemplateGroup
            Me.RepeatCount = TemplateGroup.RepeatCount
            Me.ParentGroup = ParentGroup
            Me.Index = Index
            Me.IsConvertedGrid = TemplateGroup.IsConvertedGrid

            Responses = New List(Of Response)
            GroupResponses = New List(Of GroupResponse)
            GroupDictionary = New Dictionary(Of String, Integer)
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function

    End Class

    ''' <summary>
    ''' One keyed answer; the type-related fields are filled by SetType or by the five-argument
    ''' constructor.
    ''' </summary>
    Public Class Response
        Public Key As String
        Public Value As String
        Public Extension As String
        Public Level As Integer

        Public [Type] As dalreVex.Sync.Model.SharedConstants.TemplateItemType
        Public DefaultValue As String
        Public Currency As String

        ''' <summary>
        ''' Set only by the constructors that take a value; SetTemplateValue fills in a sample only
        ''' when it is false.
        ''' </summary>
        Public ValueSet As Boolean
        Public IsConvertedGrid As Boolean

        Public Options As Dictionary(Of String, String)

        ''' <summary>
        ''' Answers created without a value are the only ones that receive sample values in template
        ''' mode.
        ''' </summary>
        Public Sub New(Key As String)
            Me.Key = Key
            ValueSet = False
        End Sub


        Public Sub New(Key As String, Value As String)
            Me.Key = Key
            Me.Value = Value
            ValueSet = True
            IsConvertedGrid = False
        End Sub

        Public Sub New(Key As String, Value As String, [Type] As dalreVex.Sync.Model.SharedConstants.TemplateItemType, DefaultValue As String, Currency As String)
            Me.Key = Key
            Me.Value = Value
            Me.Type = [Type]
            Me.DefaultValue = DefaultValue
            Me.Currency = Currency
            ValueSet = True
            IsConvertedGrid = False
        End Sub


        Public Sub SetType(TemplateItem As TemplateItem)
            [Type] = TemplateItem.Type
            DefaultValue = TemplateItem.DefaultValue
            Currency = TemplateItem.Currency
        End Sub

        ''' <summary>
        ''' For attachment types, reads the file extension from the value; if that fails, the
        ''' failure is logged and Extension stays unset.
        ''' </summary>
        Public Sub ProcessValue(TemplateItem As TemplateItem, UseLocalTime As Boolean, Expand As Boolean, CalculatedDateFormat As String, JobID As Guid)
            If IsAttachment Or [Type] = TemplateItemType.UnknownAttachment Then
                Try
                    Extension = IO.Path.GetExtension(Value)
                Catch ex As Exception
                    LogHelper.Log("Could not get extension from '" & Value & "'", "ProcessValue", JobID, TraceEventType.Information)
                End Try
            End If
            Dim SubmissionDateTime As DateTime
            ' Converts to local time only when both UseLocalTime and Expand are set, the type
            ' carries a time, and the type is not a timestamp. Derived answers, which are added
            ' with Expand False, are therefore never converted here.
            If UseLocalTime And Expand AndAlso TemplateItem.GetHasTime([Type]) AndAlso Not [Type] = TemplateItemType.Timestamp Then
                ' The value is parsed with the invariant culture. A value that does not parse is
                ' kept as it is; a parsed one is rewritten as yyyy-MM-ddTHH:mm:ss.fff.
                If DateTime.TryParse(Value, System.Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, SubmissionDateTime) Then
                    Value = SubmissionDateTime.ToLocalTime().ToString("yyyy-MM-ddTHH:mm:ss.fff")
                End If
            End If
        End Sub


        ''' <summary>
        ''' Fills a sample value matching the type so template output has data in every column.
        ''' Types not listed keep a Nothing value. Money and currency samples are prefixed with the
        ''' item's currency, so a currency of "$" gives "$10".
        ''' </summary>
        Public Sub SetTemplateValue()
            If ValueSet Then Exit Sub
            Select Case [Type]
                Case TemplateItemType.YesNo
                    Value = CStr(1)
                Case TemplateItemType.TextBox
                    Value = "abc123"
                Case TemplateItemType.DateTime, TemplateItemType.Timestamp
                    Value = "2000-01-01T12:00:00.000"
                Case TemplateItemType.[Date]
                    Value = "2000-01-01"
                Case TemplateItemType.Time
                    Value = "12:00:00.000"
                Case TemplateItemType.Money
                    Value = Currency & "10"
                Case TemplateItemType.Calculation, TemplateItemType.Currency
                    Value = Currency & "10.01"
                Case TemplateItemType.Location
                    Value = "10.01 10.01 10.01 10.01"
                Case TemplateItemType.PhoneNumber
                    Value = "1234567890"
                Case TemplateItemType.SingleChoice
                    Value = "Option_1"
                Case TemplateItemType.MultipleChoice
                    Value = "Option_1 Option_2"
                Case TemplateItemType.Image
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.jpg"
                Case TemplateItemType.Signature
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.jpg"
                Case TemplateItemType.Sound
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.m4a"
                Case TemplateItemType.Video
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.mp4"
                Case TemplateItemType.Thumbnail
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.jpg"
                Case TemplateItemType.GridImage
                    Value = "http://forms.example/imageViewer?blobKey=abc123&blobName=abc123.jpg"
                Case TemplateItemType.PDF
                    Value = "http://wss.reports.example/PrintRPHandlerServlet?action=download&taskInfoKey=abc123&blobName=abc123$$10.pdf"
                Case TemplateItemType.WordExcel
                    Value = "http://wss.reports.example/PrintRPHandlerServlet?action=download&taskInfoKey=abc123&blobName=abc123$$10.xlsx"
                Case TemplateItemType.UnknownAttachment
                    Value = "abc123" & Extension
                Case TemplateItemType.RecordId
                    Value = "abc123"
                Case TemplateItemType.PhoneNumberDispatch
                    Value = "1234567890"
                Case TemplateItemType.CalculatedNumber
                    Value = "10"
                Case TemplateItemType.Stopwatch
                    Value = "10"
                Case TemplateItemType.StopwatchDispatch
                    Value = "3"
                Case TemplateItemType.Percentage
                    Value = "30%"
                Case TemplateItemType.Angle
                    Value = "-360"
                Case TemplateItemType.Email
                    Value = "me@mail.example$$abc123"
                Case TemplateItemType.SingleChoiceComponent
                    Value = CStr(1)
                Case TemplateItemType.DatabaseList
                    Value = "abc123"
                Case TemplateItemType.LinkTextDispatch
                    Value = "10"
                Case TemplateItemType.LinkNumberDispatch
                    Value = "10.01"
                Case TemplateItemType.CalculatedDateTime
                    Value = "2000-01-01T12:00:00.000"
                Case TemplateItemType.CalculatedDate
                    Value = "2000-01-01"
            End Select
        End Sub


        ''' <summary>
        ''' These properties look up their result from Type using the shared TemplateItem helpers.
        ''' </summary>
        Public ReadOnly Property ItemFamily As TemplateItemFamily
            Get
                Return TemplateItem.GetItemFamily([Type])
            End Get
        End Property

        Public ReadOnly Property IsAttachment As Boolean
            Get
                Return TemplateItem.GetIsAttachment([Type])
            End Get
        End Property

        Public ReadOnly Property IsSystem As Boolean
            Get
                Return TemplateItem.GetIsSystem([Type])
            End Get
        End Property

        Public ReadOnly Property IsScore As Boolean
            Get
                Return TemplateItem.GetIsScore([Type])
            End Get
        End Property

        Public ReadOnly Property CanDispatch As Boolean
            Get
                Return TemplateItem.GetCanDispatch([Type])
            End Get
        End Property

        Public ReadOnly Property SchemaDataType As SchemaHelper.DataTypes
            Get
                Return TemplateItem.GetSchemaDataType([Type])
            End Get
        End Property

        Public ReadOnly Property SchemaDataTypeForDispatch As SchemaHelper.DataTypes
            Get
                Return TemplateItem.GetSchemaDataTypeForDispatch([Type])
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Key & " : " & Value
        End Function

    End Class

End Class
