' Builds the filter list on the main form. It creates four groups, optionally fades the icons in
' the image list, and fills the list with an "<All>" item, one item per archive year, fixed
' category filters and one item per tweet source. It then makes the groups collapsible and
' reapplies the saved checked states. The Friend group and item fields stay Nothing until
' SetupGui_Filtering has run, and each call replaces them with new instances.
Imports FW.ExtensionMethods

Namespace Forms
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Variables"
#Region "Groups"
    ''' <summary>
    ''' Group fields are assigned in SetupGui_Filtering; the Client group holds the tweet-source
    ''' items.
    ''' </summary>
    Friend GroupFilter_Category As ListViewGroup
    Friend GroupFilter_Custom As ListViewGroup
    Friend GroupFilter_Source As ListViewGroup
    Friend GroupFilter_Date As ListViewGroup
#End Region

#Region "Filters"
    ''' <summary>
    ''' Each call to SetupGui_Filtering clears the list and creates new items, so these fields
    ''' always point to the latest instances.
    ''' </summary>
    Friend ItemFilter_All As ListViewItem
    Friend ItemFilter_IsRetweet As ListViewItem
    Friend ItemFilter_HasReplies As ListViewItem
    Friend ItemFilter_HasMedia As ListViewItem
    Friend ItemFilter_HasMentions As ListViewItem
    Friend ItemFilter_HasSymbols As ListViewItem
    Friend ItemFilter_HasHashtags As ListViewItem
    Friend ItemFilter_HasUrls As ListViewItem
    Friend ItemFilter_InDeletionQueue As ListViewItem

#End Region
#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Sub: SetupGui_Filtering - Setup the GUI for the filters"
    Friend Sub SetupGui_Filtering()
        'Create the group(s)
        GroupFilter_Category = lvwFiltering.GetOrCreateGroup("Category")
        ' These header texts are what the user sees; the source group is shown as "Client".
        GroupFilter_Custom = lvwFiltering.GetOrCreateGroup("Custom")
        GroupFilter_Source = lvwFiltering.GetOrCreateGroup("Client") 'Tweets/source
        GroupFilter_Date = lvwFiltering.GetOrCreateGroup("Date")

#Region "Filters"
        'Check if we should apply the reduced-contrast to the filter icons
        If AppSettings.Tweets.ReduceContrastOfFilterIcons = True Then
            'First, check the icon opacity level is within bounds
            If AppSettings.Advanced.FilterIconOpacity < 0 Then AppSettings.Advanced.FilterIconOpacity = 0
            ' The clamp writes back into the settings, so a stored 1.5 becomes 1, and a value of 1
            ' then skips the icon adjustment entirely.
            If AppSettings.Advanced.FilterIconOpacity > 1 Then AppSettings.Advanced.FilterIconOpacity = 1
            'Apply G&S levels, if this isn't already 1 (full colour)
            If AppSettings.Advanced.FilterIconOpacity < 1 Then
                ' The loop changes every image in imlImages, not only the filter icons, so client
                ' and year icons are faded too.
                Dim tmpImage As Image
                For i As Integer = 0 To imlImages.Images.Count - 1 Step 1
                    tmpImage = imlImages.Images(i)
                    If tmpImage IsNot Nothing Then
                        If AppSettings.Advanced.FilterIconOpacity > 0 Then
                            ' The setting is passed as the first argument, with the other two
                            ' arguments left at 1.
                            tmpImage = tmpImage.SetOpacitySaturationBrightness(AppSettings.Advanced.FilterIconOpacity, 1, 1)
                        Else 'It's 0
                            ' At 0 the icon is replaced with a blank, fully transparent image of
                            ' the same size, which hides it.
                            tmpImage = New Bitmap(tmpImage.Width, tmpImage.Height)
                        End If
                        'Change the icon
                        imlImages.Images(i) = tmpImage
                    End If
                Next i
            End If
        End If

        'Add the default tweet-filter(s)
        With lvwFiltering
            ' Redraw is suspended while the whole list is rebuilt.
            .BeginUpdate()
            ' Clearing first keeps repeated calls from duplicating items.
            .Items.Clear()

            ' "<All>" is added before the years and categories, so it is the first item.
            ItemFilter_All = New ListViewItem("<All>") With {
                .Group = GroupFilter_Category,
                .ToolTipText = "All tweets; no filtering applied except for the search box's contents"
            }
            .Items.Add(ItemFilter_All)
            'The years
            If Twitter.Archive.Years IsNot Nothing Then
                ' Each archive year becomes an item in the Date group, with its text formatted for
                ' the current culture; only the year equal to DateTime.Now.Year gets the
                ' "currentyear" icon, and the others get an empty key.
                For Each itmYear As Integer In Twitter.Archive.Years
                    .Items.Add(New ListViewItem(itmYear.ToString(Globalization.CultureInfo.CurrentCulture)) With {
                            .ImageKey = If(DateTime.Now.Year = itmYear, "currentyear", ""),
                            .Group = GroupFilter_Date
                        })
                Next itmYear
            End If

            ItemFilter_HasReplies = New ListViewItem("Replies") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:reply",
                .ToolTipText = "Replies"
            }
            ItemFilter_IsRetweet = New ListViewItem("Retweets") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:retweet",
                .ToolTipText = "Tweets that are retweets"
            }
            ItemFilter_HasMedia = New ListViewItem("Has Media") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:media",
                .ToolTipText = "Tweets that contain media, such as images"
            }
            ItemFilter_HasMentions = New ListViewItem("Has Mentions") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:mention",
                .ToolTipText = "Tweets that mention other users"
            }
            ' This item sets no ImageKey, so it shows without an icon.
            ItemFilter_HasSymbols = New ListViewItem("Has Symbols") With {
                .Group = GroupFilter_Category,
                .ToolTipText = "Erm... no idea what a Symbol is!"
            }
            ItemFilter_HasHashtags = New ListViewItem("Has Hashtags") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:hashtag",
                .ToolTipText = "Tweets that contain hashtags (eg. #likethis)"
            }
            ItemFilter_HasUrls = New ListViewItem("Has Urls") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:url",
                .ToolTipText = "Tweets that contain URLs"
            }
            ItemFilter_InDeletionQueue = New ListViewItem("In Deletion Queue") With {
                .Group = GroupFilter_Category,
                .ImageKey = "filter:deletionqueue",
                .ToolTipText = "Tweets that are currently in the Queue for deletion"
            }

            ' The order of these Add calls sets the display order of the filters within the
            ' Category group.
            .Items.Add(ItemFilter_HasReplies)
            .Items.Add(ItemFilter_IsRetweet)
            .Items.Add(ItemFilter_HasMedia)
            .Items.Add(ItemFilter_HasMentions)
            .Items.Add(ItemFilter_HasSymbols)
            .Items.Add(ItemFilter_HasHashtags)
            .Items.Add(ItemFilter_HasUrls)
            .Items.Add(ItemFilter_InDeletionQueue)

            .EndUpdate()
        End With
#End Region

#Region "Tweet source filters"
        If Twitter.Sources.List IsNot Nothing Then
            For Each itmSource As Types.TweetSource In Twitter.Sources.List
                ' The image key is the source name with spaces removed, lowercased and prefixed
                ' with "client:", so "Web Client" maps to "client:webclient". Tag keeps the source
                ' object and the tooltip shows its Url.
                Dim newItem As New ListViewItem(itmSource.Name) With {
                    .Group = GroupFilter_Source,
                    .ImageKey = String.Format("client:{0}", itmSource.Name.Replace(" ", "").ToLower(Globalization.CultureInfo.CurrentCulture)),
                    .Tag = itmSource,
                    .ToolTipText = itmSource.Url
                }

                With lvwFiltering
                    .Items.Add(newItem)
                End With
            Next itmSource
        End If
#End Region

        'Make the groups collapsible
        lvwFiltering.EndUpdate()
        ' The collapsible state is set only after all items exist.
        lvwFiltering.SetGroupState(FW.Win32.Constants.ListViewGroupState.Collapsible)

        'Apply the enabled filters
        UserFired = False
        ' UserFired is False while the saved states are applied, so handlers raised by these check
        ' changes can tell they did not come from the user; it is set back to True afterward.
        Twitter.Filtering.ApplyCheckedStates()
        UserFired = True
    End Sub
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the designer components
        ' throws.
        Try
            ' Components are released only on an explicit dispose, not when the call comes from
            ' finalisation.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
