' Builds a keyed catalogue of template items from field descriptions, turning each field's type
' string into an item type and adding companion items derived from it: geopoint parts, file names,
' option selections, category score totals and record metadata. The many-parameter AddItem is the
' main entry: it creates the field's item, applies currency, default and calculation settings,
' then adds companions through the shorter AddItem overloads. UpdateItemType and SetOptions only
' touch keys that already exist, so they must run after the field's AddItem. A key that cannot be
' added is logged and skipped, so the first item added under a key is the one kept. TemplateGroup
' holds a group's key, repeat count and flags.
Imports System.Text.RegularExpressions
Imports dalreVex.Sync.Model
Imports dalreVex.Sync.ModelCs

Public Class DFTemplate

    ''' <summary>
    ''' Keyed by item key with the default comparer, so "Score" and "score" are separate entries.
    ''' </summary>
    Public Items As Dictionary(Of String, TemplateItem)
    Public Groups As Dictionary(Of String, TemplateGroup)
    Dim JobID As Guid
    Public PopulateCount As Int32 = 0

    ''' <summary>
    ''' Applied in order by AddItem to turn a free-text category into the prefix of its score keys.
    ''' </summary>
    Private CategoryRegex1 As Regex
    Private CategoryRegex2 As Regex
    Private CategoryRegex3 As Regex

    Public Sub New(JobID As Guid)
        Items = New Dictionary(Of String, TemplateItem)()
        Me.JobID = JobID

        ' Matches every character that is not a letter, digit, dot, space or hyphen.
        CategoryRegex1 = New Regex("[^a-zA-Z0-9. -]")
        CategoryRegex2 = New Regex("_+")
        CategoryRegex3 = New Regex("_+$")
    End Sub

    ''' <summary>
    ''' Dictionary.Add throws on a duplicate or null key; the exception is caught and logged at
    ''' Information level, so the existing item stays and the caller is not told.
    ''' </summary>
    Public Sub AddItem(Item As TemplateItem)
        Try
            Items.Add(Item.Key, Item)
        Catch ex As Exception
            LogHelper.Log("Could not add key: " & Item.Key, "Template AddItem", JobID, TraceEventType.Information)
        End Try
    End Sub

    Public Sub AddItem(Key As String, Type As Model.SharedConstants.TemplateItemType)
        Try
            Items.Add(Key, New TemplateItem(Key, Type))
        Catch ex As Exception
            LogHelper.Log("Could not add key: " & Key, "Template AddItem", JobID, TraceEventType.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The keys "repeat_count" and "score-data" are skipped entirely. Otherwise the type string
    ''' picks the item type, the key can override it, the item gets its settings, and companion
    ''' items are added by suffix.
    ''' </summary>
    Public Sub AddItem(Key As String, Type As String, Category As String, Currency As String, DefaultValue As String, Calculate As String, CalcType As String, DecPlace As String, showAsHM As String, ParentGroup As String, action As String, inGrid As Boolean)
        Dim tit As Model.SharedConstants.TemplateItemType
        If Not Key = "repeat_count" And Not Key = "score-data" Then
            ' A type string not listed here leaves tit at the enum's zero default, and so does
            ' "action" when action is not "32".
            Select Case Type
                Case "boolean"
                    tit = Model.SharedConstants.TemplateItemType.Boolean_
                Case "string"
                    tit = Model.SharedConstants.TemplateItemType.String_
                Case "int"
                    tit = Model.SharedConstants.TemplateItemType.Integer_
                Case "decimal"
                    tit = Model.SharedConstants.TemplateItemType.Decimal_
                Case "date"
                    tit = Model.SharedConstants.TemplateItemType.Date_
                Case "time"
                    tit = Model.SharedConstants.TemplateItemType.Time_
                Case "dateTime"
                    tit = Model.SharedConstants.TemplateItemType.DateTime_
                Case "barcode"
                    tit = Model.SharedConstants.TemplateItemType.Barcode_
                Case "nfc"
                    tit = Model.SharedConstants.TemplateItemType.NFC_
                Case "geopoint"
                    tit = Model.SharedConstants.TemplateItemType.Geopoint_
                    ' A geopoint with no default is given "no-gps" before the default is applied
                    ' further down.
                    If DefaultValue = "" Then
                        DefaultValue = "no-gps"
                    End If
                Case "counter"
                    tit = Model.SharedConstants.TemplateItemType.Counter_
                Case "binary"
                    tit = Model.SharedConstants.TemplateItemType.BinaryFile_
                Case "emailreport"
                    tit = Model.SharedConstants.TemplateItemType.EmailReport_
                Case "label"
                    tit = Model.SharedConstants.TemplateItemType.Label_
                Case "action"
                    If action = "32" Then
                        tit = Model.SharedConstants.TemplateItemType.ButtonPressed_
                    End If
                ' These field kinds produce no item at all, not even companions.
                Case "approval", "pageBreak", "table"
                    Exit Sub
                ' VB string comparison treats Nothing and "" as equal, so this branch catches both
                ' a missing and an empty type.
                Case Nothing
                    tit = Model.SharedConstants.TemplateItemType.Invalid_
            End Select

            ' The key overrides the type mapping. For example, Key "start" with Type "dateTime"
            ' becomes DateTimeNoLabel_, not DateTime_.
            Select Case Key
                Case "start", "end"
                    tit = Model.SharedConstants.TemplateItemType.DateTimeNoLabel_
                Case "today"
                    tit = Model.SharedConstants.TemplateItemType.DateNoLabel_
                Case "deviceid", "subscriberid", "simid", "phonenumber", "mobilekey", "projectkey", "score-data", "recordid"
                    tit = Model.SharedConstants.TemplateItemType.StringNoLabel_
            End Select

            ' If the key already exists, this add is only logged, and the lines that follow
            ' overwrite the existing item's ParentGroup, InGrid and other settings.
            AddItem(Key, tit)
            Items(Key).ParentGroup = ParentGroup
            Items(Key).InGrid = inGrid
            ' Order matters: SetCurrency also sets DefaultValue to the currency, a non-empty
            ' DefaultValue then replaces it, and a space calculation replaces the default again.
            If Currency <> "" Then
                SetCurrency(Key, Currency)
            End If
            If DefaultValue <> "" Then
                SetDefaultValue(Key, DefaultValue)
            End If
            If Calculate <> "" Then
                SetIsCalculation(Key, CalcType, DecPlace, showAsHM)
            End If

            If Category <> "" Then
                ' Example: "Fire Safety & Exits!" becomes "Fire Safety _ Exits_", then
                ' "Fire_Safety___Exits_" after the space replace, then "Fire_Safety_Exits_" after
                ' collapsing runs, and finally "Fire_Safety_Exits" after the trailing underscores
                ' are stripped. Dots and hyphens survive.
                Category = CategoryRegex1.Replace(Category, "_")
                Category = Category.Replace(" ", "_")
                Category = CategoryRegex2.Replace(Category, "_")
                Category = CategoryRegex3.Replace(Category, "")
                ' The _possible key stands in for the whole triple, so each category gets its
                ' possible/score/percent items once, however many fields share it.
                If Not Items.ContainsKey(Category & "_possible") Then
                    AddItem(Category & "_possible", Model.SharedConstants.TemplateItemType.QuestionPossible_)
                    AddItem(Category & "_score", Model.SharedConstants.TemplateItemType.QuestionScore_)
                    AddItem(Category & "_percent", Model.SharedConstants.TemplateItemType.QuestionPercent_)
                End If

                ' The Total triple is added once, when the first categorised field arrives.
                If Not Items.ContainsKey("Total_possible") Then
                    AddItem("Total_possible", Model.SharedConstants.TemplateItemType.QuestionPossible_)
                    AddItem("Total_score", Model.SharedConstants.TemplateItemType.QuestionScore_)
                    AddItem("Total_percent", Model.SharedConstants.TemplateItemType.QuestionPercent_)
                End If
            End If

            ' Companion items take the field key plus a suffix, e.g. "loc" of type geopoint adds
            ' loc_Latitude, loc_Longitude, loc_Altitude and loc_Accuracy.
            Select Case Type
                Case "geopoint"
                    AddItem(Key & "_Latitude", Model.SharedConstants.TemplateItemType.GeopointNoLabel_)
                    AddItem(Key & "_Longitude", Model.SharedConstants.TemplateItemType.GeopointNoLabel_)
                    AddItem(Key & "_Altitude", Model.SharedConstants.TemplateItemType.GeopointNoLabel_)
                    AddItem(Key & "_Accuracy", Model.SharedConstants.TemplateItemType.GeopointNoLabel_)
                Case "binary"
                    AddItem(Key & "_FileName", Model.SharedConstants.TemplateItemType.BinaryFileNoLabel_)
                Case "emailreport"
                    AddItem(Key & "_Email", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                    AddItem(Key & "_Comment", Model.SharedConstants.TemplateItemType.StringNoLabel_)
            End Select

            ' The recordid field brings a fixed set of record metadata items under fixed keys.
            If Key = "recordid" Then
                AddItem("recordid_Number", Model.SharedConstants.TemplateItemType.RecordID_Number_)
                AddItem("Record_Name", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem("edit_datestring", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("timezone", Model.SharedConstants.TemplateItemType.IntegerNoLabel_)
                AddItem("timezonename", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem("Date_Created", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("Date_Created_Local", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("statusName", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem("statusCode", Model.SharedConstants.TemplateItemType.RecordID_Number_)
                AddItem("nickname", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem("Date_Received", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("Date_Received_Local", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("Pdf_Report", Model.SharedConstants.TemplateItemType.Binary_)
                AddItem("Pdf_Report_FileName", Model.SharedConstants.TemplateItemType.BinaryFileNoLabel_)
                AddItem("Excel_Report", Model.SharedConstants.TemplateItemType.Excel_)
                AddItem("Excel_Report_FileName", Model.SharedConstants.TemplateItemType.BinaryFileNoLabel_)
                AddItem("ScheduleStartTime", Model.SharedConstants.TemplateItemType.DateTimeNoLabel_)
                AddItem("ScheduleDuration", Model.SharedConstants.TemplateItemType.RecordID_Number_)
                AddItem("ScheduleRepeatType", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem("ScheduleTime", Model.SharedConstants.TemplateItemType.StringNoLabel_)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only keys already present are changed, and an unrecognised type string leaves the item's
    ''' current type as it is.
    ''' </summary>
    Public Sub UpdateItemType(Key As String, Type As String)
        If Items.ContainsKey(Key) Then
            Select Case Type
                Case "select"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.Select_
                Case "select1"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.Select1_
                Case "audio/*"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.AudioFile_
                Case "image/*"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.ImageFile_
                Case "video/*"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.VideoFile_
                Case "sketch/*"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.Sketch_
                Case "signature/*"
                    Items(Key).Type = Model.SharedConstants.TemplateItemType.Signature_
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Entries whose key is not a known item are skipped. Example: item "color" with options "r"
    ''' and "g" adds color_r_Selected, color_r_Text, color_g_Selected, color_g_Text, then
    ''' color_Text, color_SPText and color_SPValue.
    ''' </summary>
    Public Sub SetOptions(Options As Dictionary(Of String, Dictionary(Of String, String)))
        For Each d In Options
            If Items.ContainsKey(d.Key) Then
                ' The inner dictionary object passed in is stored as the item's Options.
                Items(d.Key).Options = d.Value
                For Each o In d.Value
                    Dim nti = New TemplateItem(d.Key & "_" & o.Key & "_Selected", Model.SharedConstants.TemplateItemType.Select_Box_)
                    nti.DefaultValue = 0
                    AddItem(nti)
                    AddItem(d.Key & "_" & o.Key & "_Text", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                Next

                AddItem(d.Key & "_Text", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem(d.Key & "_SPText", Model.SharedConstants.TemplateItemType.StringNoLabel_)
                AddItem(d.Key & "_SPValue", Model.SharedConstants.TemplateItemType.StringNoLabel_)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Assumes the key exists. AddItem only calls it right after adding or finding the key.
    ''' </summary>
    Private Sub SetDefaultValue(Key As String, DefaultValue As String)
        Items(Key).DefaultValue = DefaultValue
    End Sub

    ''' <summary>
    ''' The currency string also becomes the default value, unless AddItem later sets an explicit
    ''' default.
    ''' </summary>
    Private Sub SetCurrency(Key As String, Currency As String)
        Items(Key).Currency = Currency
        Items(Key).DefaultValue = Currency
    End Sub

    ''' <summary>
    ''' CalcType "1" makes a space calculation and "2" a time calculation. Any other value leaves
    ''' the item unchanged.
    ''' </summary>
    Private Sub SetIsCalculation(key As String, CalcType As String, DecPlace As String, showAsHM As String)
        Select Case CalcType
            Case "1"
                'It is a space calculation, set the appropriate decimal places
                Items(key).Type = Model.SharedConstants.TemplateItemType.SpaceCalculation_
                If DecPlace <> "" Then
                    Dim place = 0
                    If Int32.TryParse(DecPlace, place) Then
                        ' Example: DecPlace "2" gives "0.00", and "0" gives "0.". Text that does
                        ' not parse, or an empty DecPlace, gives "0.0".
                        Items(key).DefaultValue = "0." & New String("0"c, place)
                    Else
                        Items(key).DefaultValue = "0.0"
                    End If
                Else
                    Items(key).DefaultValue = "0.0"
                End If
            Case "2"
                'It is a time calculation, if the showAsHM is not nothing then it will be in the format HH:MM and it won't have any decimal places, if it is nothing then it is only an integer value for the number of minutes
                If showAsHM <> "" Then
                    ' Only the type changes here; the default value set earlier is kept.
                    Items(key).Type = Model.SharedConstants.TemplateItemType.TimeCalculationHM_
                Else
                    Items(key).Type = Model.SharedConstants.TemplateItemType.String_
                End If
        End Select
    End Sub
End Class

''' <summary>
''' GroupType is not set by the constructor, so it keeps the enum's zero default until assigned.
''' </summary>
Public Class TemplateGroup
    Public Key As String
    Public RepeatCount As Int32
    Public IsConvertedGrid As Boolean
    Public IsExpandedResponse As Boolean
    Public GroupType As Model.SharedConstants.TemplateGroupType

    ''' <summary>
    ''' IsExpandedResponse is False unless the caller passes it.
    ''' </summary>
    Public Sub New(Key As String, RepeatCount As Int32, IsConvertedGrid As Boolean, Optional IsExpandedResponse As Boolean = False)
        Me.Key = Key
        Me.RepeatCount = RepeatCount
        Me.IsConvertedGrid = IsConvertedGrid
        Me.IsExpandedResponse = IsExpandedResponse
    End Sub
End Class
