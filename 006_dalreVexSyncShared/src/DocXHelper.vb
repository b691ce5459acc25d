' Fills Word documents through the Novacode DocX library by embedding image bytes, replacing text
' placeholders with pictures, and expanding marked repeating sections. PrepareRepeatingSections
' copies each block of paragraphs or table rows between {RepeatStart} and {RepeatStop}, gives
' every copy a __n suffix on its placeholders, and renames the markers to _RepeatStart_ and
' _RepeatStop_. RemoveBlankRepeatingSections needs those renamed markers, so it only has an effect
' after that call; it strips them and deletes paragraphs or rows left empty.
Imports Novacode
Imports System.IO
Imports System.Text.RegularExpressions

Public Class DocXHelper
    Private Const RepeatStart As String = "{RepeatStart}"
    Private Const RepeatStop As String = "{RepeatStop}"
    Private Const RepeatStartReplaced As String = "_RepeatStart_"
    Private Const RepeatStopReplaced As String = "_RepeatStop_"

    ''' <summary>
    ''' Adds the image to the document package only; no picture is placed in any paragraph.
    ''' </summary>
    Public Shared Sub AddImage(ByRef Document As DocX, Image As Byte())
        Dim Stream As New MemoryStream(Image)
        Stream.Seek(0, SeekOrigin.Begin)
        Document.AddImage(Stream)
    End Sub

    Public Shared Sub AddImageToParagraph(ByRef Document As DocX, ByRef Paragraph As Paragraph, Image As Byte())
        Dim Stream As New MemoryStream(Image)
        Stream.Seek(0, SeekOrigin.Begin)
        Dim Picture As Novacode.Picture = Document.AddImage(Stream).CreatePicture()
        Paragraph.InsertPicture(Picture)
    End Sub

    Public Shared Sub ReplaceTextWithImage(ByRef Document As DocX, Name As String, Image As Byte())
        Dim NeedUpdate As Boolean = False

        ' The whole document is searched case-insensitively first, so the image is added to the
        ' package only when the placeholder occurs at least once.
        If Document.FindAll(Name, RegexOptions.IgnoreCase).Count > 0 Then NeedUpdate = True

        If Not NeedUpdate Then
            Exit Sub
        End If

        Dim Stream As New MemoryStream(Image)
        Stream.Seek(0, SeekOrigin.Begin)
        ' One Picture serves every replacement, so a size set for a table cell stays on this
        ' object for later inserts that pass zero sizes.
        Dim Picture As Novacode.Picture = Document.AddImage(Stream).CreatePicture()

        For Each Table As Table In Document.Tables
            For Each Row As Row In Table.Rows
                For Each Cell As Cell In Row.Cells
                    For Each Paragraph As Paragraph In Cell.Paragraphs
                        ReplaceInParagraph(Paragraph, Name, Picture, Row.Height, Cell.Width)
                    Next
                Next
            Next
        Next

        ' Cell paragraphs already lost their placeholder above, so they no longer match here;
        ' passing 0, 0 keeps the picture's current size.
        For Each Paragraph As Paragraph In Document.Paragraphs
            ReplaceInParagraph(Paragraph, Name, Picture, 0, 0)
        Next
    End Sub

    Private Shared Sub ReplaceInParagraph(ByVal Paragraph As Paragraph, Name As String, Picture As Picture, Height As Double, Width As Double)
        Dim Indexes As List(Of Integer) = Paragraph.FindAll(Name, RegexOptions.IgnoreCase)

        If Indexes.Count > 0 Then
            ' Matches are handled from last to first so that removing text never shifts the index
            ' of a match still to be handled.
            Indexes.Reverse()

            ' A zero for either size leaves the picture's size unchanged; CInt rounds to the
            ' nearest whole number.
            If Height > 0 And Width > 0 Then
                Picture.Height = CInt(Height)
                Picture.Width = CInt(Width)
            End If

            For Each Index As Integer In Indexes
                ' The picture is inserted after the placeholder before the text is removed, so the
                ' index stays valid: for "ab{Logo}" with a match at 2, the picture goes in at 8
                ' and characters 2 to 7 are removed.
                Paragraph.InsertPicture(Picture, Index + Name.Length)
                Paragraph.RemoveText(Index, Name.Length, False)
            Next
        End If
    End Sub


    ''' <summary>
    ''' RowCount is the total including the original: with 3, each section gets two copies numbered
    ''' __1 and __2, and with 1 or less nothing is copied.
    ''' </summary>
    Public Shared Sub PrepareRepeatingSections(ByRef Doc As DocX, RowCount As Integer)
        PrepareParagraphs(Doc, RowCount)
        PrepareTables(Doc, RowCount)
        Doc.ReplaceText(RepeatStart, RepeatStartReplaced, False, RegexOptions.IgnoreCase)
        Doc.ReplaceText(RepeatStop, RepeatStopReplaced, False, RegexOptions.IgnoreCase)
    End Sub


    Public Shared Sub RemoveBlankRepeatingSections(ByRef Doc As DocX)
        RemoveBlankParagraphs(Doc)
        RemoveBlankRows(Doc)
    End Sub

    Private Shared Sub RemoveBlankParagraphs(ByRef Doc As DocX)
        ' Goes backwards so that removing a paragraph does not shift those still to visit; cell
        ' paragraphs are left to RemoveBlankRows.
        For x As Integer = Doc.Paragraphs.Count - 1 To 0 Step -1
            Dim Paragraph As Paragraph = Doc.Paragraphs(x)
            If Paragraph.ParentContainer = ContainerType.Cell Then Continue For

            If Paragraph.FindAll(RepeatStartReplaced).Count > 0 Then
                Paragraph.ReplaceText(RepeatStartReplaced, "")
                Paragraph.ReplaceText(RepeatStopReplaced, "")

                ' The paragraph is removed only if the markers were its whole text.
                If Paragraph.Text = "" Then
                    Doc.Paragraphs(x).Remove(False)
                End If
            End If
        Next
    End Sub

    Private Shared Sub RemoveBlankRows(ByRef Doc As DocX)
        For x As Integer = Doc.Tables.Count - 1 To 0 Step -1
            For y As Integer = Doc.Tables(x).Rows.Count - 1 To 0 Step -1
                Dim Row As Row = Doc.Tables(x).Rows(y)

                If Row.FindAll(RepeatStartReplaced).Count > 0 Then
                    Row.ReplaceText(RepeatStartReplaced, "")
                    Row.ReplaceText(RepeatStopReplaced, "")

                    Dim Blank As Boolean = True

                    For Each Cell As Cell In Row.Cells
                        For Each Paragraph As Paragraph In Cell.Paragraphs
                            ' Tabs are ignored, so a row whose cells hold only tab characters
                            ' counts as blank.
                            If Paragraph.Text.Replace(Chr(9), "") <> "" Then
                                Blank = False
                                Exit For
                            End If
                        Next

                        If Not Blank Then Exit For
                    Next

                    If Blank Then
                        Doc.Tables(x).Rows(y).Remove()
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' One marked block. BeginIndex and EndIndex index Doc.Paragraphs for paragraph groups, or rows
    ''' of table TableIndex for row groups; only one of the two lists gets filled.
    ''' </summary>
    Public Class RepeatGroup
        Public TableIndex As Integer
        Public BeginIndex As Integer
        Public EndIndex As Integer
        Public Paragraphs As New List(Of Paragraph)
        Public Rows As New List(Of Row)
    End Class

    Private Shared Sub PrepareParagraphs(ByRef Doc As DocX, RowCount As Integer)
        Dim Groups As New List(Of RepeatGroup)
        Dim Group As RepeatGroup
        Dim InGroup As Boolean = False
        For x As Integer = 0 To Doc.Paragraphs.Count - 1
            Dim Paragraph As Paragraph = Doc.Paragraphs(x)
            If Paragraph.ParentContainer = ContainerType.Cell Then Continue For

            If Not InGroup Then
                If Paragraph.FindAll(RepeatStart, RegexOptions.IgnoreCase).Count > 0 Then
                    InGroup = True
                    Group = New RepeatGroup
                    Group.BeginIndex = x
                    Group.Paragraphs.Add(Paragraph)
                End If

                ' Start and stop can share one paragraph; BeginIndex then equals x and the
                ' paragraph is added only once.
                If Paragraph.FindAll(RepeatStop, RegexOptions.IgnoreCase).Count > 0 Then
                    InGroup = False

                    If Group IsNot Nothing Then
                        Group.EndIndex = x
                        If Group.BeginIndex <> x Then Group.Paragraphs.Add(Paragraph)
                        Groups.Add(Group)
                    End If
                End If
            Else
                If Paragraph.FindAll(RepeatStop, RegexOptions.IgnoreCase).Count > 0 Then
                    InGroup = False

                    If Group IsNot Nothing Then
                        Group.EndIndex = x
                        If Group.BeginIndex <> x Then Group.Paragraphs.Add(Paragraph)
                        Groups.Add(Group)
                    End If
                Else
                    If Group IsNot Nothing Then Group.Paragraphs.Add(Paragraph)
                End If
            End If
        Next

        ' Later groups are expanded first, so inserting their copies leaves the stored indexes of
        ' earlier groups correct.
        Groups.Reverse()

        For Each grp As RepeatGroup In Groups
            ' Each copy goes right after the group's last paragraph, so reversing restores order:
            ' inserting C, then B, then A yields A, B, C. Likewise copy 2 is inserted before copy
            ' 1, leaving original, __1, __2.
            grp.Paragraphs.Reverse()
            For y As Integer = RowCount - 1 To 1 Step -1
                For Each P As Paragraph In grp.Paragraphs
                    Dim inserted As Paragraph = Doc.Paragraphs(grp.EndIndex).InsertParagraphAfterSelf(P)

                    ' Markers are renamed before the brace suffixing, otherwise {RepeatStart}
                    ' would become {RepeatStart__1}.
                    inserted.ReplaceText(RepeatStart, RepeatStartReplaced, False, RegexOptions.IgnoreCase)
                    inserted.ReplaceText(RepeatStop, RepeatStopReplaced, False, RegexOptions.IgnoreCase)
                    ' Every closing brace gets the copy number, so {Name} becomes {Name__2} in
                    ' copy 2 while the original keeps {Name}.
                    inserted.ReplaceText("}", "__" & y & "}")
                Next
            Next
        Next
    End Sub

    Private Shared Sub PrepareTables(ByRef Doc As DocX, RowCount As Integer)
        Dim Groups As New List(Of RepeatGroup)
        Dim Group As RepeatGroup
        Dim InGroup As Boolean = False
        For x As Integer = 0 To Doc.Tables.Count - 1
            For y As Integer = 0 To Doc.Tables(x).Rows.Count - 1
                Dim Row As Row = Doc.Tables(x).Rows(y)
                If Not InGroup Then
                    If Row.FindAll(RepeatStart, RegexOptions.IgnoreCase).Count > 0 Then
                        InGroup = True
                        Group = New RepeatGroup()
                        Group.TableIndex = x
                        Group.BeginIndex = y
                        Group.Rows.Add(Row)
                    End If

                    If Row.FindAll(RepeatStop, RegexOptions.IgnoreCase).Count > 0 Then
                        InGroup = False
                        If Group IsNot Nothing Then
                            Group.EndIndex = y
                            If Group.BeginIndex <> y Then Group.Rows.Add(Row)
                            Groups.Add(Group)
                        End If
                    End If
                Else
                    If Row.FindAll(RepeatStop, RegexOptions.IgnoreCase).Count > 0 Then
                        InGroup = False
                        If Group IsNot Nothing Then
                            Group.EndIndex = y
                            If Group.BeginIndex <> y Then Group.Rows.Add(Row)
                            Groups.Add(Group)
                        End If
                    Else
                        If Group IsNot Nothing Then Group.Rows.Add(Row)
                    End If
                End If
            Next
        Next

        Groups.Reverse()

        For Each grp As RepeatGroup In Groups
            grp.Rows.Reverse()
            For y As Integer = RowCount - 1 To 1 Step -1
                For Each R As Row In grp.Rows
                    Dim inserted As Row = Doc.Tables(grp.TableIndex).InsertRow(R, grp.EndIndex + 1)
                    inserted.Height = R.Height
                    inserted.ReplaceText(RepeatStart, RepeatStartReplaced, False, RegexOptions.IgnoreCase)
                    inserted.ReplaceText(RepeatStop, RepeatStopReplaced, False, RegexOptions.IgnoreCase)
                    inserted.ReplaceText("}", "__" & y & "}")
                Next
            Next
        Next
    End Sub
End Class
