' Describes one template item by its key and type, and classifies item types through shared
' functions. GetItemFamily places each type in one of four families: attachment, system, score or
' display-only. The GetIs and GetCan helpers are thin tests on that family. Other functions answer
' date and time questions and map a type to a schema data type, with a separate mapping for
' dispatch that keeps date and time apart. Type lists repeat across these functions, so a new type
' must be added to each function that should recognise it.
Imports dalreVex.Sync.Model.SharedConstants

''' <summary>
''' Only Key and Type are set by the constructor. Options stays Nothing, the strings stay Nothing
''' and the Boolean flags stay False until a caller assigns them.
''' </summary>
Public Class TemplateItem
    Public Type As TemplateItemType
    Public Key As String
    Public DefaultValue As String
    Public Currency As String
    Public Options As Dictionary(Of String, String)
    Public ConvertGrid As Boolean
    Public ConvertGridStartGroup As String
    Public ConvertGridStopGroup As Boolean
    Public ConvertGridField As String
    Public ConvertGridIsColumnHeader As Boolean
    Public ParentGroup As String
    Public InGrid As Boolean

    Public Sub New(Key As String, Type As TemplateItemType)
        Me.Key = Key
        Me.Type = Type
    End Sub
    ''' <summary>
    ''' Any type not listed here falls into DisplayOnly, which is the family GetCanDispatch accepts.
    ''' </summary>
    Public Shared Function GetItemFamily(Type As TemplateItemType) As TemplateItemFamily
        Select Case Type
            Case TemplateItemType.Signature, TemplateItemType.Image, TemplateItemType.Sketch, TemplateItemType.File,
                 TemplateItemType.Qrcode, TemplateItemType.Audio, TemplateItemType.Video, TemplateItemType.Document
                Return TemplateItemFamily.Attachment
            ' CurrentLocation and ClosestPOI are system types here, yet both map to float in the
            ' schema functions below.
            Case TemplateItemType.CollectedBy, TemplateItemType.CurrentLocation, TemplateItemType.CollectedOn, TemplateItemType.Address,
                 TemplateItemType.ScoreSlider, TemplateItemType.ScoreYesNo, TemplateItemType.LoopCount, TemplateItemType.ScoreStepper,
                 TemplateItemType.ClosestPOI, TemplateItemType.Timer, TemplateItemType.ClosedOn
                Return TemplateItemFamily.System
            Case TemplateItemType.CheckList, TemplateItemType.MultipleChoice, TemplateItemType.DropDown
                Return TemplateItemFamily.Score
            Case Else
                Return TemplateItemFamily.DisplayOnly
        End Select
    End Function
    Public Shared Function GetIsAttachment(Type As TemplateItemType) As Boolean
        Return GetItemFamily(Type) = TemplateItemFamily.Attachment
    End Function
    Public Shared Function GetIsSystem(Type As TemplateItemType) As Boolean
        Return GetItemFamily(Type) = TemplateItemFamily.System
    End Function
    Public Shared Function GetIsScore(Type As TemplateItemType) As Boolean
        Return GetItemFamily(Type) = TemplateItemFamily.Score
    End Function
    ''' <summary>
    ''' True only for display-only types, so attachment, system and score types such as DropDown can
    ''' never be dispatched.
    ''' </summary>
    Public Shared Function GetCanDispatch(Type As TemplateItemType) As Boolean
        Return GetItemFamily(Type) = TemplateItemFamily.DisplayOnly
    End Function

    ''' <summary>
    ''' Covers the same types as GetIsDateTime plus Time; Date and Timer are not counted as having a
    ''' time.
    ''' </summary>
    Public Shared Function GetHasTime(Type As TemplateItemType) As Boolean
        Select Case Type
            Case TemplateItemType.Time, TemplateItemType.DateTime, TemplateItemType.CollectedOn, TemplateItemType.ClosedOn
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Timer counts as a date here and maps to datetype for dispatch.
    ''' </summary>
    Public Shared Function GetIsDate(Type As TemplateItemType) As Boolean
        Select Case Type
            Case TemplateItemType.Date, TemplateItemType.Timer
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Shared Function GetIsTime(Type As TemplateItemType) As Boolean
        Select Case Type
            Case TemplateItemType.Time
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Shared Function GetIsDateTime(Type As TemplateItemType) As Boolean
        Select Case Type
            Case TemplateItemType.DateTime, TemplateItemType.CollectedOn, TemplateItemType.ClosedOn
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Date, Time, Timer and the date-time types all map to dateandtime; any type not listed
    ''' becomes text.
    ''' </summary>
    Public Shared Function GetSchemaDataType(Type As TemplateItemType) As SchemaHelper.DataTypes
        Select Case Type
            Case TemplateItemType.YesNo, TemplateItemType.ScoreYesNo
                Return SchemaHelper.DataTypes.bit
            Case TemplateItemType.Number, TemplateItemType.Rating, TemplateItemType.ScoreSlider, TemplateItemType.ScoreStepper
                Return SchemaHelper.DataTypes.int
            Case TemplateItemType.Money, TemplateItemType.CurrentLocation, TemplateItemType.CheckList, TemplateItemType.MultipleChoice,
                 TemplateItemType.DropDown, TemplateItemType.ClosestPOI
                Return SchemaHelper.DataTypes.float
            ' This attachment list matches the Attachment family in GetItemFamily, which keeps
            ' GetIsAttachment and the attachment data type in agreement.
            Case TemplateItemType.Signature, TemplateItemType.Image, TemplateItemType.Sketch, TemplateItemType.File,
                 TemplateItemType.Qrcode, TemplateItemType.Audio, TemplateItemType.Video, TemplateItemType.Document
                Return SchemaHelper.DataTypes.attachment
            Case TemplateItemType.Date, TemplateItemType.Time, TemplateItemType.DateTime,
                 TemplateItemType.CollectedOn, TemplateItemType.Timer, TemplateItemType.ClosedOn
                Return SchemaHelper.DataTypes.dateandtime

            Case Else
                Return SchemaHelper.DataTypes.text
        End Select
    End Function

    ''' <summary>
    ''' Differs from GetSchemaDataType only for dates and times: Date and Timer become datetype,
    ''' Time becomes timetype, and the date-time types keep dateandtime.
    ''' </summary>
    Public Shared Function GetSchemaDataTypeForDispatch(Type As TemplateItemType) As SchemaHelper.DataTypes
        Select Case Type
            Case TemplateItemType.YesNo, TemplateItemType.ScoreYesNo
                Return SchemaHelper.DataTypes.bit
            Case TemplateItemType.Number, TemplateItemType.Rating, TemplateItemType.ScoreSlider, TemplateItemType.ScoreStepper
                Return SchemaHelper.DataTypes.int
            Case TemplateItemType.Money, TemplateItemType.CurrentLocation, TemplateItemType.CheckList, TemplateItemType.MultipleChoice,
                 TemplateItemType.DropDown, TemplateItemType.ClosestPOI
                Return SchemaHelper.DataTypes.float
            Case TemplateItemType.Signature, TemplateItemType.Image, TemplateItemType.Sketch, TemplateItemType.File,
                 TemplateItemType.Qrcode, TemplateItemType.Audio, TemplateItemType.Video, TemplateItemType.Document
                Return SchemaHelper.DataTypes.attachment
            Case TemplateItemType.DateTime, TemplateItemType.CollectedOn, TemplateItemType.ClosedOn
                Return SchemaHelper.DataTypes.dateandtime
            Case TemplateItemType.Date, TemplateItemType.Timer
                Return SchemaHelper.DataTypes.datetype
            Case TemplateItemType.Time
                Return SchemaHelper.DataTypes.timetype

            Case Else
                Return SchemaHelper.DataTypes.text
        End Select
    End Function

    ''' <summary>
    ''' Rejects Address and every attachment type and accepts all others, including score and system
    ''' types; for example, Signature returns False because GetIsAttachment is True for it.
    ''' </summary>
    Public Shared Function GetIsValidForDispatchStatusSync(Type As TemplateItemType) As Boolean
        Select Case Type
            Case TemplateItemType.Address
                Return False
            Case Else
                Return Not GetIsAttachment(Type)
        End Select
    End Function

End Class
