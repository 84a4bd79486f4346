' Turns one dashboard component description into the markup text of a generated page, and works
' recursively for group components whose pages hold further components. SetAllPageContent chooses
' a block by the component's CompType text, loads a template through CodeViews, fills its named
' placeholders with ReplacePseudoCode and appends the result to the string it returns. Besides
' returning markup, several blocks change shared form state: they raise plugin flags, register API
' filters and model functions, and write or delete a search file under the project directory.
' Every result passes through ReplacePagePseudoIcons before it is returned, including the partial
' text left when an exception is caught and logged.
Partial Public Class FormHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the markup for comp, using CompIndex to make its element ids distinct. The CompType
    ''' checks are separate If blocks rather than ElseIf, but a component carries a single type, so
    ''' only one block adds to strComp. Group types call this method again for each child component,
    ''' which is why nested pages end up inside the parent's output.
    ''' </summary>
    Private Function SetAllPageContent(comp As DashboardComponents, CompIndex As Integer, Optional IsInForm As Boolean = False) As String
        ' Accumulator for the whole component; it stays empty when no block matches or when the
        ' matching block skips its output (for example an empty menu or a chart with no datasets).
        Dim strComp As String = ""
        Try

            'Add Page Components
            If comp.CompType = "Row" Then

                ' A Row is emitted only when it has children; an empty section adds nothing rather
                ' than an empty wrapper.
                Dim pageSection As PageSectionsComponents = DirectCast(comp.Component, PageSectionsComponents)
                If pageSection.Components.Count > 0 Then

                    strComp &= SetPageSectionComponent(pageSection)

                End If
            End If

            If comp.CompType = "Column" Then

                ' Columns follow the same rule as rows: no children, no markup.
                Dim pageSection As SectionsColumnsComponents = DirectCast(comp.Component, SectionsColumnsComponents)
                If pageSection.Components.Count > 0 Then

                    strComp &= SetPageColumnComponent(pageSection)

                End If
            End If

            If comp.CompType = "TabPage" Then
                ' TabPage components cover every grouped display style; DisplayAs picks the
                ' template family, so the same loop below serves tabs, modals and form wizards.
                Dim tabComponent = DirectCast(comp.Component, TabPageComponent)
                If tabComponent.Pages.Count > 0 Then

                    ' The template key is the lowercased DisplayAs plus "group", e.g. "TabPage"
                    ' gives "tabpagegroup" and "FormWizard" gives "formwizardgroup". The nav-list
                    ' and content templates are shared by all styles.
                    Dim s As String = CodeViews(tabComponent.DisplayAs.ToLower & "group")
                    Dim tabgroupheader As String = CodeViews("tabgroupnavlist")
                    Dim tabgroupcontent As String = CodeViews("tabgroupcontent")

                    ' The group id is filled first, before the nav and content pieces are
                    ' inserted, so compid markers inside those later pieces are not touched here;
                    ' each panel fills its own compid further down.
                    s = ReplacePseudoCode(s, "compid", CompIndex)
                    ' Card framing applies only to plain tabs. XCData.Value returns its text
                    ' unchanged, so these lines just splice literal markup around the nav and
                    ' content templates. The card header carries a headerpadding marker that is
                    ' filled after the loop.
                    If tabComponent.Card And tabComponent.DisplayAs.ToLower = "tabpage" Then

                        tabgroupheader = New XCData("<div class=""card-header __headerpadding"">").Value & tabgroupheader & "</div>"
                        tabgroupcontent = New XCData("<div class=""card-body"">").Value & tabgroupcontent & "</div>"
                    End If
                    ' Bootstrap grid wrappers with a __content marker that is filled by plain
                    ' String.Replace; vertical layouts place the nav in a 2-column cell and the
                    ' content in a 10-column cell of a 12-column row.
                    Dim rowsize As String = New XCData("<div class=""row"">__content</div>").Value
                    Dim col2size As String = New XCData("<div class=""col-sm-2"">__content</div>").Value
                    Dim col10size As String = New XCData("<div class=""col-sm-10"">__content</div>").Value


                    If tabComponent.TabOrientation = "Vertical" Then

                        ' For "Vertical" the nav goes in the narrow column and takes the nav-list
                        ' slot, so it appears before the content.
                        tabgroupheader = col2size.Replace("__content", tabgroupheader)
                        tabgroupcontent = col10size.Replace("__content", tabgroupcontent)

                        s = ReplacePseudoCode(s, "tabgroupnavlist", tabgroupheader)
                        s = ReplacePseudoCode(s, "tabgroupcontent", tabgroupcontent)

                    ElseIf tabComponent.TabOrientation = "Vertical End" Then

                        ' "Vertical End" puts the wrapped content into the nav-list slot and the
                        ' wrapped nav into the content slot, so the 10-column content comes first
                        ' and the 2-column nav sits after it.
                        tabgroupcontent = col10size.Replace("__content", tabgroupcontent)
                        tabgroupheader = col2size.Replace("__content", tabgroupheader)

                        s = ReplacePseudoCode(s, "tabgroupnavlist", tabgroupcontent)
                        s = ReplacePseudoCode(s, "tabgroupcontent", tabgroupheader)

                    ElseIf tabComponent.TabOrientation = "Horizontal End" Then

                        ' End and Center differ only in the alignment class written into the
                        ' nav-list template; any other orientation leaves that alignment marker as
                        ' it is.
                        tabgroupheader = ReplacePseudoCode(tabgroupheader, "alignment", "justify-content-end")
                        s = ReplacePseudoCode(s, "tabgroupnavlist", tabgroupheader)
                        s = ReplacePseudoCode(s, "tabgroupcontent", tabgroupcontent)

                    ElseIf tabComponent.TabOrientation = "Horizontal Center" Then

                        tabgroupheader = ReplacePseudoCode(tabgroupheader, "alignment", "justify-content-center")
                        s = ReplacePseudoCode(s, "tabgroupnavlist", tabgroupheader)
                        s = ReplacePseudoCode(s, "tabgroupcontent", tabgroupcontent)

                    Else
                        ' Fallback for plain horizontal tabs and any orientation text not matched
                        ' above: nav and content go in their own slots unchanged.
                        s = ReplacePseudoCode(s, "tabgroupnavlist", tabgroupheader)
                        s = ReplacePseudoCode(s, "tabgroupcontent", tabgroupcontent)

                    End If

                    'if the oritation contains Vertical then apply rowsize wrapper to include in col vertical sizing
                    If tabComponent.TabOrientation.Contains("Vertical") Then
                        ' Both "Vertical" and "Vertical End" contain "Vertical", so both get the
                        ' row wrapper that the col-sm-2 and col-sm-10 cells need.
                        s = rowsize.Replace("__content", s)
                    End If

                    If tabComponent.Card And tabComponent.DisplayAs.ToLower = "tabpage" Then
                        ' The outer card wraps the already assembled group, including the row used
                        ' by vertical layouts, so the card border surrounds both nav and content.
                        s = New XCData("<div class=""card __card"">").Value & s & "</div>"
                    End If

                    ' Panels and nav items are accumulated separately across all pages and
                    ' inserted into the group template only after the loop.
                    Dim allpagecontent As String = ""
                    Dim allnavpage As String = ""
                    Dim ipage As Integer = 1
                    ' Marks wizard groups so their child components are built with IsInForm set
                    ' when this method recurses.
                    Dim formwizard As Boolean = False
                    If tabComponent.DisplayAs = "FormWizard" Then
                        formwizard = True
                    End If
                    Dim allstepwizardscript As String = ""
                    For Each page In tabComponent.Pages
                        ' One panel template per page, keyed like the group, e.g. "modalpanel" for
                        ' a Modal group.
                        Dim pagecontent As String = CodeViews(tabComponent.DisplayAs.ToLower & "panel")
                        'Set Next Page ID
                        Dim pageid As String = tabComponent.DisplayAs & "-" & CompIndex & "-Page" & ipage
                        ' In VB the + binds tighter than &, so ipage + 1 is added as a number
                        ' before concatenation: DisplayAs "FormWizard", CompIndex 2, ipage 1 gives
                        ' pageid "FormWizard-2-Page1" and nextpageID "FormWizard-2-Page2". On the
                        ' last page the next id names a page the group does not have.
                        Dim nextpageID As String = tabComponent.DisplayAs & "-" & CompIndex & "-Page" & ipage + 1

                        Dim contenthtml As String = ""
                        'Get SubTabComponents
                        Dim icomp As Integer = 1
                        For Each SubComp In page.Components

                            ' Recursive call: the child's full markup, with its own icons
                            ' processed, is returned and appended to this page's content.
                            Dim SubComponent As String = SetAllPageContent(SubComp, icomp, formwizard)
                            If tabComponent.DisplayAs.ToLower = "formwizard" Then
                                ' In a wizard each child gets a PHP assignment that sends it to
                                ' the next step, e.g. ActPagePath "orders/add" on page 1 of the
                                ' example above gives
                                ' "$this->redirect_to='orders/add#FormWizard-2-Page2';".
                                SubComponent = ReplacePseudoCode(SubComponent, "pagewizardproperties", "$this->redirect_to='" & SubComp.ActPagePath & "#" & nextpageID & "';")

                            End If
                            contenthtml &= SubComponent
                            icomp += 1
                        Next

                        ' The modalbuttontext marker is filled before buttontext, and headertext
                        ' uses ButtonText too, so the panel can show either label where its
                        ' template asks for it.
                        pagecontent = ReplacePseudoCode(pagecontent, "modalbuttontext", page.ModalButtonText)
                        pagecontent = ReplacePseudoCode(pagecontent, "buttontext", page.ButtonText)

                        If tabComponent.DisplayAs.ToLower = "modal" And page.ButtonText <> "" Then

                            ' The modal header block is inserted only for Modal groups whose page
                            ' has a button label; other panels keep whatever the marker holds
                            ' until the pattern at the end of the loop runs.
                            pagecontent = ReplacePseudoCode(pagecontent, "modalgroupheader", CodeViews("modalgroupheader"))
                        End If
                        pagecontent = ReplacePseudoCode(pagecontent, "buttonclass", page.ModalButtonClass)

                        pagecontent = ReplacePseudoCode(pagecontent, "headertext", page.ButtonText)

                        ' An accordion wrapper class containing "card", e.g. "card shadow", gets
                        ' "card-header" on its header; any other class gets "page-header".
                        If page.AccordionWrapperClass.Contains("card") Then
                            pagecontent = ReplacePseudoCode(pagecontent, "wrapperclasscardheader", "card-header")
                        Else
                            pagecontent = ReplacePseudoCode(pagecontent, "wrapperclasscardheader", "page-header")

                        End If

                        If page.OpenByDefault = True Then
                            ' Only pages flagged OpenByDefault receive "show"; for the rest the
                            ' marker is left for the cleanup at the end of the loop.
                            pagecontent = ReplacePseudoCode(pagecontent, "openbydefault", "show")
                        End If

                        pagecontent = ReplacePseudoCode(pagecontent, "wrapperclass", page.AccordionWrapperClass)
                        ' The backdrop value is written as lowercase text, e.g. True becomes
                        ' "true".
                        pagecontent = ReplacePseudoCode(pagecontent, "backdrop", page.ModalBackdrop.ToString.ToLower)
                        ' The same setting feeds two markers: size gets a "modal-" prefix, e.g.
                        ' "lg" becomes "modal-lg", while width receives the raw value.
                        pagecontent = ReplacePseudoCode(pagecontent, "size", "modal-" & page.ModalSizeOrWidth)
                        pagecontent = ReplacePseudoCode(pagecontent, "width", page.ModalSizeOrWidth)

                        ' The children's markup is inserted before the icon and button markers are
                        ' filled, so those markers inside child markup are filled here too.
                        pagecontent = ReplacePseudoCode(pagecontent, "content", contenthtml)
                        ' Double quotes in the icon markup become single quotes in the panel. The
                        ' tab nav below uses the icon as given.
                        pagecontent = ReplacePseudoCode(pagecontent, "icon", page.ButtonIcon.Replace("""", "'") & " ")

                        ' Filled for every display style; only templates that contain the
                        ' stepnextbutton marker are affected.
                        pagecontent = ReplacePseudoCode(pagecontent, "stepnextbutton", page.NextButtonText)

                        If tabComponent.DisplayAs.ToLower = "formwizard" Then

                            ' Shared flag read outside this method; once any wizard page is built
                            ' it stays set for the rest of the generation.
                            IncludeFormWizardPlugin = True

                            'Insert Defautl Button
                            Dim wizardbutton As String = ""
                            ' The two-button template is used only when both labels are present; a
                            ' page with just one, or neither, gets the single-button template.
                            If page.PreviousButtonText <> "" And page.NextButtonText <> "" Then
                                wizardbutton = CodeViews("formwizardbuttonboth")
                            Else
                                wizardbutton = CodeViews("formwizardbuttonsingle")

                            End If
                            If page.NextButtonText <> "" Then
                                ' Next and Previous are ordinary buttons carrying the sw-btn-next
                                ' and sw-btn-prev classes; a button whose label is empty is not
                                ' built and its marker stays unfilled.
                                Dim tag As String = New XCData("<button class=""btn btn-success sw-btn-next"">__buttontext</button>").Value
                                tag = tag.Replace("__buttontext", page.NextButtonText)
                                wizardbutton = ReplacePseudoCode(wizardbutton, "buttonnext", tag)
                                ' The center class is applied only when a Next button exists, so a
                                ' page with only a Previous button keeps the template's default
                                ' alignment.
                                wizardbutton = ReplacePseudoCode(wizardbutton, "centerclass", "text-center")
                            End If

                            If page.PreviousButtonText <> "" Then
                                Dim tag As String = New XCData("<button class=""btn btn-secondary sw-btn-prev"">__buttontext</button>").Value
                                tag = tag.Replace("__buttontext", page.PreviousButtonText)
                                wizardbutton = ReplacePseudoCode(wizardbutton, "buttonprev", tag)


                            End If


                            pagecontent = ReplacePseudoCode(pagecontent, "wizardbuttoncontent", wizardbutton)

                        End If

                        ' Only tabs and wizards have a nav strip; modal groups skip this block and
                        ' allnavpage stays empty for them.
                        If tabComponent.DisplayAs.ToLower = "tabpage" Or tabComponent.DisplayAs.ToLower = "formwizard" Then
                            Dim nav As String = CodeViews(tabComponent.DisplayAs.ToLower & "nav")
                            ' The nav item takes the icon as given, unlike the panel, where quotes
                            ' were converted.
                            nav = ReplacePseudoCode(nav, "icon", page.ButtonIcon)
                            nav = ReplacePseudoCode(nav, "headertext", page.ButtonText)
                            nav = ReplacePseudoCode(nav, "description", page.ButtonSubText)
                            nav = ReplacePseudoCode(nav, "pageid", pageid)


                            ' The first page starts selected: its panel gets "show active" and its
                            ' nav item gets "active", so the group opens on page 1.
                            If ipage = 1 Then
                                pagecontent = ReplacePseudoCode(pagecontent, "show", "show active")
                                nav = ReplacePseudoCode(nav, "active", "active")
                            End If
                            allnavpage &= nav

                        End If

                        ' Counts the pages in this group whose parent displays as "Modal", e.g.
                        ' three such pages give "Modal3"; the count is taken from the whole group,
                        ' not from the pages seen so far.
                        Dim modalname As String = "Modal" & tabComponent.Pages.FindAll(Function(p) p.Parent.DisplayAs = "Modal").Count
                        pagecontent = ReplacePseudoCode(pagecontent, "modalname", modalname)
                        pagecontent = ReplacePseudoCode(pagecontent, "pageid", pageid)
                        pagecontent = ReplacePseudoCode(pagecontent, "compid", CompIndex)
                        pagecontent = ReplacePseudoCode(pagecontent, "nextpageid", nextpageID)
                        ' The submit setting is turned into an uppercase dashed token, e.g.
                        ' "Submit All Forms" gives "SUBMIT-ALL-FORMS".
                        pagecontent = ReplacePseudoCode(pagecontent, "submitaction", page.SubmitOnNext.ToUpper.Replace(" ", "-"))

                        If page.SubmitOnNext = "Submit All Forms" Then
                            ' This fills the group wrapper s, not the panel, so the
                            ' data-form-action attribute applies to the whole group.
                            s = ReplacePseudoCode(s, "submitaction", "data-form-action=""" & page.SubmitToPage & """")
                        End If

                        ' Removes every match of the shared regReplacePseudoCode pattern from this
                        ' panel before it is appended, so markers not filled above do not carry
                        ' over into the group.
                        pagecontent = regReplacePseudoCode.Replace(pagecontent, "")
                        allpagecontent &= pagecontent
                        ipage += 1

                    Next

                    ' The group is emitted only when the combined panel markup is not empty.
                    If allpagecontent <> "" Then

                        s = ReplacePseudoCode(s, "wizardtitle", tabComponent.HeaderTitle)
                        s = ReplacePseudoCode(s, "wizardsubtitle", tabComponent.HeaderSubTitle)

                        ' The wizard style is lowercased before it goes into the shape marker;
                        ' NavType is written exactly as set.
                        s = ReplacePseudoCode(s, "shape", tabComponent.WizardStyle.ToLower)
                        s = ReplacePseudoCode(s, "pills", tabComponent.NavType)

                        If tabComponent.NavType = "nav-pills" Then
                            ' nav-pills groups get "p-2"; every other nav type gets "p-0 pt-2
                            ' px-2". This also fills the __headerpadding marker placed in the card
                            ' header earlier.
                            s = ReplacePseudoCode(s, "headerpadding", "p-2")
                        Else
                            s = ReplacePseudoCode(s, "headerpadding", "p-0 pt-2 px-2")
                        End If

                        If tabComponent.TabOrientation = "Vertical" Or tabComponent.TabOrientation = "Vertical End" Then
                            ' Both vertical orientations stack the nav items with flex-column;
                            ' horizontal ones leave the marker as it is.
                            s = ReplacePseudoCode(s, "vertical", "flex-column")
                        End If

                        If tabComponent.Justfied Then
                            s = ReplacePseudoCode(s, "justified", "nav-justified")
                        End If

                        s = ReplacePseudoCode(s, "allnavlist", allnavpage)
                        ' Nothing in the loop adds to allstepwizardscript, so this marker is
                        ' filled with an empty string.
                        s = ReplacePseudoCode(s, "allstepwizardscript", allstepwizardscript)
                        ' Nav items and panels are inserted only after every page is built, so
                        ' pageid and active state are already final.
                        s = ReplacePseudoCode(s, "allcontent", allpagecontent)

                        ' The titles are set a second time after the nav and panel markup has been
                        ' inserted, so any title markers that came in with that markup are filled
                        ' as well.
                        s = ReplacePseudoCode(s, "wizardtitle", tabComponent.HeaderTitle)
                        'change default steppedWizard
                        s = ReplacePseudoCode(s, "wizardsubtitle", tabComponent.HeaderSubTitle)
                        ' ColorTranslator.ToHtml gives a name for named colors and "#RRGGBB" for
                        ' others, lowercased here, e.g. an RGB color of 255,0,0 becomes "#ff0000".
                        s = ReplacePseudoCode(s, "color", ColorTranslator.ToHtml(tabComponent.ThemeColor).ToLower)

                        strComp &= s


                    End If
                End If
            End If

            'Component : RecordCount
            If comp.CompType = "RecordCount" Then
                Dim recordCount As RecordCountComponent = DirectCast(comp.Component, RecordCountComponent)
                ' The count function is registered before the view is built, whether or not the
                ' view is later changed.
                AddComponentModelCountFunction(recordCount)
                Dim res As String = ""
                If recordCount.ProgressBar Then
                    ' With a progress bar, the progress view is used and its bar template is
                    ' inserted with its maximum value and class; otherwise the plain count view is
                    ' used.
                    res = CodeViews("record_progress_view")
                    res = ReplacePseudoCode(res, "progressbar", CodeViews("record_count_progress"))
                    res = ReplacePseudoCode(res, "progressmax", recordCount.ProgressMaxValue)
                    res = ReplacePseudoCode(res, "progressclass", recordCount.ProgressBarClass)


                Else
                    res = CodeViews("record_count_view")

                End If


                ' A record count with no link points to "#", so its anchor never has an empty
                ' href.
                Dim link As String = "#"

                If recordCount.Link <> "" Then
                    link = recordCount.Link
                End If
                res = ReplacePseudoCode(res, "icon", recordCount.Icon)
                res = ReplacePseudoCode(res, "title", recordCount.Title)
                res = ReplacePseudoCode(res, "name", recordCount.Name)
                res = ReplacePseudoCode(res, "link", link)
                ' Prefix and suffix are filled only when set; empty ones leave their markers
                ' untouched.
                If recordCount.ValuePrefix <> "" Then
                    res = ReplacePseudoCode(res, "prefix", recordCount.ValuePrefix)
                End If
                If recordCount.ValueSuffix <> "" Then
                    res = ReplacePseudoCode(res, "suffix", recordCount.ValueSuffix)
                End If
                res = ReplacePseudoCode(res, "desc", recordCount.Description)
                res = ReplacePseudoCode(res, "animateclass", recordCount.AnimateClass)
                res = ReplacePseudoCode(res, "cssstyle", recordCount.DisplayStyleClass)
                strComp &= res
            End If

            'Component : MainPage
            If comp.CompType = "MainPage" Then
                Dim mpc As MainPageComponent = DirectCast(comp.Component, MainPageComponent)


                ' A MainPage produces output only when IncludePage is set; otherwise it adds
                ' nothing to the result.
                If mpc.IncludePage Then
                    Dim res As String = CodeViews("mainpage_include_view")
                    res = ReplacePseudoCode(res, "enterclass", mpc.PageEnterAnimation)
                    res = ReplacePseudoCode(res, "wrapperclass", mpc.WrapperClass)
                    strComp &= res
                End If

            End If

            'Add Field Components

            'Component : SearchField
            If comp.CompType = "SearchField" Then
                Dim searchComp As SearchComponent = DirectCast(comp.Component, SearchComponent)
                Dim res As String = CodeViews("searchcomponent")
                ' The default template is replaced for the two Ajax search types; any other type
                ' keeps "searchcomponent" and does not touch the search file.
                If searchComp.SearchType = SearchType.AjaxDropDown Then
                    res = CodeViews("ajaxsearchcomponent")
                    Dim AjaxSearchTemplate As String = searchComp.AjaxSearchTemplate


                    'add role page access condition if autehtication has been added
                    If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType Then
                        Dim condres As String = CodeViews("rolepagepathaccess")
                        condres = ReplacePseudoCode(condres, "tablename", searchComp.SearchPage)
                        AjaxSearchTemplate = condres & AjaxSearchTemplate
                    End If

                    ' The search template is completed and cleared of unmatched markers before it
                    ' is written as search.php inside the search page's folder.
                    AjaxSearchTemplate = ReplacePagePseudoHTMLLanguage(AjaxSearchTemplate, True, True)

                    AjaxSearchTemplate = regReplacePseudoCode.Replace(AjaxSearchTemplate, "")
                    WriteProjectFile(ProjectDir & ViewPagesDir & searchComp.SearchPage & "\search.php", AjaxSearchTemplate)

                ElseIf searchComp.SearchType = SearchType.AjaxPage Then
                    ' Ajax page search does not use a separate search file, so any search.php left
                    ' from an earlier drop-down setup is deleted.
                    DeleteProjectFile(ProjectDir & ViewPagesDir & searchComp.SearchPage & "\search.php")
                    res = CodeViews("ajaxpagesearchcomponent")

                End If


                ' The placeholder goes through SetDefaultHtmlTranslation under the
                ' "search_placeholder" key, and the search path is the search page's name.
                res = ReplacePseudoCode(res, "placeholder", SetDefaultHtmlTranslation("search_placeholder", searchComp.Placeholder))
                res = ReplacePseudoCode(res, "searchpath", searchComp.SearchPage)

                strComp &= res
            End If

            'Component : Button
            If comp.CompType = "Button" Then
                Dim btnComponent As ButtonComponent = DirectCast(comp.Component, ButtonComponent)
                Dim res As String = ""

                ' Whitespace and slashes are trimmed from the link so the segments added below
                ' join with single slashes, e.g. " /products/list/ " becomes "products/list".
                Dim linkpath As String = btnComponent.LinkPath.Trim.Trim("/")

                ' OpenLinkAs picks the template; both preloaded styles include the target page
                ' through page_include_view. Any other value leaves res empty, and the
                ' replacements below then work on an empty string.
                If btnComponent.OpenLinkAs = "Ajax Modal" Then
                    res = CodeViews("buttoncomponentmodalajax")
                ElseIf btnComponent.OpenLinkAs = "Ajax Inline" Then
                    res = CodeViews("buttoncomponentinlineajax")
                ElseIf btnComponent.OpenLinkAs = "Preloaded Inline" Then
                    res = CodeViews("buttoncomponentinlinepreloaded")
                    res = ReplacePseudoCode(res, "content", CodeViews("page_include_view"))

                ElseIf btnComponent.OpenLinkAs = "Navigation" Then
                    res = CodeViews("buttoncomponent")
                ElseIf btnComponent.OpenLinkAs = "Preloaded Modal" Then
                    res = CodeViews("buttoncomponentmodal")
                    res = ReplacePseudoCode(res, "content", CodeViews("page_include_view"))


                End If

                ' The modal id comes from this component's index, e.g. CompIndex 3 gives
                ' "Btn-Modal-3".
                res = ReplacePseudoCode(res, "pageid", "Btn-Modal-" & CompIndex)

                ' A filter takes priority over a record id. With FilterBy "category" and
                ' FilterValue "'5'" the path becomes "products/list/category/5"; with an empty
                ' value it ends in "category/". Without a filter, RecordID "12" gives
                ' "products/list/12". Single quotes are removed in both cases.
                If btnComponent.FilterBy <> "" Then
                    linkpath &= "/" & btnComponent.FilterBy & "/"
                    If btnComponent.FilterValue.Trim <> "" Then
                        linkpath &= btnComponent.FilterValue.Replace("'", "").Trim
                    End If
                Else
                    If btnComponent.RecordID <> "" Then
                        linkpath &= "/" & btnComponent.RecordID.Replace("'", "")
                    End If
                End If

                ' Ordering is added as a query string, e.g. OrderyBy "price" and OrderType "DESC"
                ' give "?orderby=price&ordertype=desc"; the order type is left out when it is
                ' empty.
                If btnComponent.OrderyBy <> "" Then
                    linkpath &= "?orderby=" & btnComponent.OrderyBy
                    If btnComponent.OrderType <> "" Then
                        linkpath &= "&ordertype=" & btnComponent.OrderType.ToLower
                    End If
                End If


                ' The quoted variant is filled first because its marker name ends in __path;
                ' filling path first could change that marker before it is matched.
                res = ReplacePseudoCode(res, "inquotepath__path", """" & linkpath & """")
                res = ReplacePseudoCode(res, "path", linkpath)

                ' The label goes through translation with the link path as its third argument,
                ' slashes turned into underscores, e.g. "products/list" becomes "products_list".
                res = ReplacePseudoCode(res, "text", SetDefaultHtmlTranslation("btn", btnComponent.Text, btnComponent.LinkPath.Replace("/", "_")))

                res = ReplacePseudoCode(res, "class", btnComponent.ButtonClass)
                ' The icon goes into its template as it is: an empty one leaves the template empty.
                res = ReplacePseudoCode(res, "icon", btnComponent.Icon, False, True)

                'Integrate auth role permission
                If LoginRegistrationConfig.isConfigured And LoginRegistrationConfig.RolePermType And btnComponent.IncludeIfAddbutton Then
                    Dim replaceCrudBtnPassiveCode As String = CodeViews("rolepagecondition")
                    replaceCrudBtnPassiveCode = ReplacePseudoCode(replaceCrudBtnPassiveCode, "pagetype", "add")
                    replaceCrudBtnPassiveCode = ReplacePseudoCode(replaceCrudBtnPassiveCode, "btncode", res)
                    strComp &= replaceCrudBtnPassiveCode
                Else
                    strComp &= res
                End If

            End If

            'Component : SelectField
            If comp.CompType = "SelectField" Then
                Dim selectComponent As SelectFieldComponent = DirectCast(comp.Component, SelectFieldComponent)
                Dim res As String = ""

                res = CodeViews("simpleselectcomponent")
                ' The placeholder is translated under "select_placeholder"; the data source, field
                ' and table go to BuildDataComponentTag as the "select" kind.
                res = ReplacePseudoCode(res, "placeholder", SetDefaultHtmlTranslation("select_placeholder", selectComponent.Placeholder))
                'Set Data
                BuildDataComponentTag(res, selectComponent.Datasource, selectComponent.FieldName, selectComponent.TableName, "select")


                res = ReplacePseudoCode(res, "wrapperclass", selectComponent.WrapperClass)

                'Component Label
                If selectComponent.Label <> "" Then
                    Dim compLabelText As String = CodeViews("anycomponenttitle")
                    compLabelText = ReplacePseudoCode(compLabelText, "text", selectComponent.Label)
                    res = ReplacePseudoCode(res, "title", compLabelText)
                End If
                'Component Vue Model


                SetComponentWrapperClass(res, selectComponent.WrapperClass)


                ' Without a field name the select is not bound to a model and adds no API filter;
                ' with one it filters by equality under its own name.
                If selectComponent.FieldName <> "" Then
                    SetComponetVModelName(res, selectComponent.FieldName)
                    'Component Added Field Filters
                    AddToApiFilterList(selectComponent.FieldName, selectComponent.FieldName, "=", "dbfilterrequest", selectComponent.FilterTag)
                End If
                strComp &= res
            End If

            'Component : DateField
            If comp.CompType = "DateField" Then
                Dim dateComponent As DateFieldComponent = DirectCast(comp.Component, DateFieldComponent)


                'Set DateFormat
                Dim res As String = CodeViews("datecomponent")

                ' Date fields reuse the select placeholder translation key and set it as a
                ' component property, not through a marker.
                SetVueComponentTagProp(res, "placeholder", "placeholder", SetDefaultHtmlTranslation("select_placeholder", dateComponent.Placeholder))
                res = ReplacePseudoCode(res, "wrapperclass", dateComponent.WrapperClass)

                Dim dateformat As String = ""
                ' Date formats map as follows: "TimeOnly" stores "H:i:S", shows "H:i" and hides
                ' the calendar; "DateOnly" stores "Y-m-d" and shows "M j, Y"; any other value
                ' stores both and shows "M j, Y - H:i".
                If dateComponent.DateFormat = "TimeOnly" Then
                    dateformat = "H:i:S"
                    res = ReplacePseudoCode(res, "enabletime", "true")
                    res = ReplacePseudoCode(res, "altformat", "H:i")
                    res = ReplacePseudoCode(res, "nocalender", "true")

                ElseIf dateComponent.DateFormat = "DateOnly" Then
                    dateformat = "Y-m-d"
                    res = ReplacePseudoCode(res, "enabletime", "false")
                    res = ReplacePseudoCode(res, "altformat", "M j, Y")
                    res = ReplacePseudoCode(res, "nocalender", "false")

                Else
                    dateformat = "Y-m-d H:i:S"
                    res = ReplacePseudoCode(res, "enabletime", "true")
                    res = ReplacePseudoCode(res, "altformat", "M j, Y - H:i")
                    res = ReplacePseudoCode(res, "nocalender", "false")


                End If
                res = ReplacePseudoCode(res, "format", dateformat)


                res = ReplacePseudoCode(res, "inline", dateComponent.InlineDisplay.ToString.ToLower)
                res = ReplacePseudoCode(res, "mode", dateComponent.DateMode.ToLower)

                Dim componenttitle As String = CodeViews("anycomponenttitle")
                componenttitle = ReplacePseudoCode(componenttitle, "text", dateComponent.Label)
                ' The title block is filled even when the label is empty.
                res = ReplacePseudoCode(res, "title", componenttitle)


                SetComponentWrapperClass(res, dateComponent.WrapperClass)


                If dateComponent.FieldName <> "" Then
                    SetComponetVModelName(res, dateComponent.FieldName)
                    ' The SQL wrapper follows the format text: any format containing "Date", such
                    ' as "DateOnly", compares DATE(field), while "TimeOnly" compares TIME(field).
                    Dim mode As String = "DATE"
                    If dateComponent.DateFormat.Contains("Date") = False Then
                        mode = "TIME"
                    End If
                    ' Single mode uses the configured comparator, multiple mode uses IN on the
                    ' wrapped field, and range mode uses ">=" on the raw field; any other mode
                    ' registers no filter.
                    If dateComponent.DateMode.ToLower = "single" Then
                        AddToApiFilterList(dateComponent.FieldName, mode & "(" & dateComponent.FieldName & ")", dateComponent.Comparator, "dbfilterrequest", dateComponent.FilterTag, dateComponent.FilterTagDateForm)

                    ElseIf dateComponent.DateMode.ToLower = "multiple" Then
                        AddToApiFilterList(dateComponent.FieldName, mode & "(" & dateComponent.FieldName & ")", "IN", "dbfilterrequestdatemultirange", dateComponent.FilterTag, dateComponent.FilterTagDateForm)

                    ElseIf dateComponent.DateMode.ToLower = "range" Then
                        AddToApiFilterList(dateComponent.FieldName, dateComponent.FieldName, ">=", "dbfilterrequestdaterange", dateComponent.FilterTag, dateComponent.FilterTagDateForm)

                    End If

                End If

                strComp &= res
            End If


            'Component : RangeField
            If comp.CompType = "RangeField" Then
                'Include field plugin
                IncludeRangeSliderPlugin = True

                ' The range slider plugin flag is set before the cast, so it is raised even if
                ' this component fails later.
                Dim rangeComponent As RangeFieldComponent = DirectCast(comp.Component, RangeFieldComponent)


                Dim res As String = CodeViews("rangecomponent")
                res = ReplacePseudoCode(res, "wrapperclass", rangeComponent.WrapperClass)
                Dim componenttitle As String = CodeViews("anycomponenttitle")
                componenttitle = ReplacePseudoCode(componenttitle, "text", rangeComponent.Label)
                res = ReplacePseudoCode(res, "title", componenttitle)


                SetComponentWrapperClass(res, rangeComponent.WrapperClass)

                ' Limits, step and labels are written as data attributes on the slider tag; the
                ' interval limits are added only when set.
                SetVueComponentTagProp(res, "min", "data-min", rangeComponent.MinValue)
                SetVueComponentTagProp(res, "max", "data-max", rangeComponent.MaxValue)
                SetVueComponentTagProp(res, "step", "data-step", rangeComponent.ValueStep)

                If rangeComponent.MinInterval <> "" Then
                    SetVueComponentTagProp(res, "intervalmin", "data-min-interval", rangeComponent.MinInterval)
                End If

                If rangeComponent.MaxInterval <> "" Then
                    SetVueComponentTagProp(res, "intervalmax", "data-max-interval", rangeComponent.MaxInterval)
                End If


                SetVueComponentTagProp(res, "prefix", "data-prefix", rangeComponent.LabelPrefix)
                SetVueComponentTagProp(res, "suffix", "data-postfix", rangeComponent.LabelSufffix)

                If rangeComponent.DoubleRange Then
                    ' Only double ranges get data-type "double"; single sliders keep the
                    ' template's default type.
                    SetVueComponentTagProp(res, "type", "data-type", "double")
                End If

                If rangeComponent.ShowLabel Then
                    SetVueComponentTagProp(res, "grid", "data-grid", "true")
                    SetVueComponentTagProp(res, "snapgrid", "data-grid-snap", "true")
                End If

                Dim defaultselected As String = rangeComponent.DefaultSelected

                ' A single slider removes the literal data-to attribute from the template, since
                ' it has one handle, and takes the single-value template instead of the double
                ' one.
                If rangeComponent.DoubleRange Then

                    'Set Component Defautl Value
                    res = ReplacePseudoCode(res, "rangevalue", CodeViews("rangecomponentdoublevalue"))
                Else
                    'Set Variable Defautl Value Component Tag
                    res = res.Replace("data-to=""<?php echo $to ?>""", "")
                    res = ReplacePseudoCode(res, "rangevalue", CodeViews("rangecomponentsinglevalue"))

                End If

                If rangeComponent.FieldName <> "" Then
                    SetComponetVModelName(res, rangeComponent.FieldName)
                    If rangeComponent.DoubleRange Then
                        If defaultselected = "" Then
                            ' A double range bound to a field with no default starts at "0,10";
                            ' without a field name the default stays as configured, even when
                            ' empty.
                            defaultselected = "0,10"
                        End If
                        ' Double ranges register their filter with ">=" through the range request;
                        ' single ones use their own comparator with the plain request.
                        AddToApiFilterList(rangeComponent.FieldName, rangeComponent.FieldName, ">=", "dbfilterrangerequest", rangeComponent.FilterTag)
                    Else
                        AddToApiFilterList(rangeComponent.FieldName, rangeComponent.FieldName, rangeComponent.SingleRangeComparator, "dbfilterrequest", rangeComponent.FilterTag)
                    End If
                End If


                ' A comma splits the default into from and to, e.g. "5,20" gives rangefrom "5" and
                ' rangeto "20"; a value without a comma fills only rangefrom.
                If defaultselected.Contains(",") Then
                    res = ReplacePseudoCode(res, "rangeto", defaultselected.Split(",").GetValue(1))
                    res = ReplacePseudoCode(res, "rangefrom", defaultselected.Split(",").GetValue(0))
                Else
                    res = ReplacePseudoCode(res, "rangefrom", defaultselected)
                End If


                strComp &= res

            End If


            'Component : MultiChoiceField
            If comp.CompType = "MultiChoiceField" Then
                Dim multiChoiceComponent As MultiChoiceListComponent = DirectCast(comp.Component, MultiChoiceListComponent)

                Dim res As String = CodeViews("checkboxlistcomponent")
                BuildDataComponentTag(res, multiChoiceComponent.Datasource, multiChoiceComponent.FieldName, multiChoiceComponent.TableName, "checkbox")

                res = ReplacePseudoCode(res, "wrapperclass", multiChoiceComponent.WrapperClass)


                ' Checkbox styling is applied after the data tag and wrapper class are set.
                SetCheckBoxStyle(res, multiChoiceComponent.CheckboxClass)

                Dim componenttitle As String = CodeViews("anycomponenttitle")
                componenttitle = ReplacePseudoCode(componenttitle, "text", multiChoiceComponent.Label)
                res = ReplacePseudoCode(res, "title", componenttitle)


                SetComponentWrapperClass(res, multiChoiceComponent.WrapperClass)

                If multiChoiceComponent.FieldName <> "" Then
                    ' The form name gets a "[]" suffix, e.g. "colors" becomes "colors[]", so
                    ' several checked values can be posted; the filter matches them with IN.
                    SetComponetVModelName(res, multiChoiceComponent.FieldName, multiChoiceComponent.FieldName & "[]")
                    AddToApiFilterList(multiChoiceComponent.FieldName, multiChoiceComponent.FieldName, "IN", "dbfilterrequestwithINclause", multiChoiceComponent.FilterTag)

                End If
                strComp &= res

            End If


            'Component : SingleChoiceField
            If comp.CompType = "SingleChoiceField" Then
                Dim singleChoiceComponent As SingleChoiceListComponent = DirectCast(comp.Component, SingleChoiceListComponent)
                Dim res As String = CodeViews("radiobuttonlistcomponent")
                'Set Data
                BuildDataComponentTag(res, singleChoiceComponent.Datasource, singleChoiceComponent.FieldName, singleChoiceComponent.TableName, "radio")

                res = ReplacePseudoCode(res, "wrapperclass", singleChoiceComponent.WrapperClass)

                ' Radio lists use the same CheckboxClass setting, passed to the radio styling
                ' helper.
                SetRadioButtonStyle(res, singleChoiceComponent.CheckboxClass)

                Dim componenttitle As String = CodeViews("anycomponenttitle")
                componenttitle = ReplacePseudoCode(componenttitle, "text", singleChoiceComponent.Label)
                res = ReplacePseudoCode(res, "title", componenttitle)

                SetComponentWrapperClass(res, singleChoiceComponent.WrapperClass)

                If singleChoiceComponent.FieldName <> "" Then
                    SetComponetVModelName(res, singleChoiceComponent.FieldName)
                    ' A radio list holds one value, so its filter is an equality test.
                    AddToApiFilterList(singleChoiceComponent.FieldName, singleChoiceComponent.FieldName, "=", "dbfilterrequest", singleChoiceComponent.FilterTag)
                End If
                strComp &= res

            End If

            'Component : DropDownMenuListField
            If comp.CompType = "DropDownMenuField" Then
                Dim dropDownMenuComponent As DropDownMenuListComponent = DirectCast(comp.Component, DropDownMenuListComponent)

                Dim res As String = CodeViews("dropmenulistcomponent")

                'Set Data
                BuildDataComponentTag(res, dropDownMenuComponent.Datasource, dropDownMenuComponent.FieldName, dropDownMenuComponent.TableName, "dropdownmenu", dropDownMenuComponent.MenuIcon)

                'Set Select Default Item
                If dropDownMenuComponent.ResetItemValue <> "" Then
                    Dim resetApi As String = CodeViews("dropmenulistcomponentresettag")
                    resetApi = ReplacePseudoCode(resetApi, "resettext", dropDownMenuComponent.ResetItemValue)
                    res = ReplacePseudoCode(res, "resetitemtag", resetApi)
                    res = ReplacePseudoCode(res, "fieldname", AppFunc.SanitizeStringVariable(dropDownMenuComponent.FieldName, "_"))
                End If

                res = ReplacePseudoCode(res, "wrapperclass", dropDownMenuComponent.WrapperClass)
                res = ReplacePseudoCode(res, "btnicon", dropDownMenuComponent.ButtonIcon)
                res = ReplacePseudoCode(res, "btntext", dropDownMenuComponent.ButtonText)
                res = ReplacePseudoCode(res, "btnclass", dropDownMenuComponent.ButtonClasses)
                SetVueComponentTagProp(res, "defaultitem", "defaultitem", dropDownMenuComponent.ResetItemValue)
                res = ReplacePseudoCode(res, "btntext", dropDownMenuComponent.ButtonText)

                SetComponentWrapperClass(res, dropDownMenuComponent.WrapperClass)

                'Field name
                If dropDownMenuComponent.FieldName <> "" Then
                    SetComponetVModelName(res, dropDownMenuComponent.FieldName)
                    AddToApiFilterList(dropDownMenuComponent.FieldName, dropDownMenuComponent.FieldName, dropDownMenuComponent.Comparator, "dbfilterrequest", dropDownMenuComponent.FilterTag)
                End If
                'Component single filtertag
                res = ReplacePseudoCode(res, "singlefilteroption", " , " & dropDownMenuComponent.SingleFilter.ToString.ToLower)
                strComp &= res

            End If

            'Component : NavMenuListField
            If comp.CompType = "NavMenuField" Then
                Dim navListMenu As NavMenuListComponent = DirectCast(comp.Component, NavMenuListComponent)

                Dim res As String = CodeViews("navlistlistcomponent")

                If navListMenu.MobileResponsive Then
                    ' The responsive template replaces the default one before any marker is
                    ' filled.
                    res = CodeViews("navlistlistcomponent_responsive")
                End If
                'Set Data
                BuildDataComponentTag(res, navListMenu.Datasource, navListMenu.FieldName, navListMenu.TableName, "navmenu", navListMenu.MenuIcon)
                'Set Select Default Item
                If navListMenu.ResetItemValue <> "" Then
                    Dim resetApi As String = CodeViews("optionnavmenuresettag")
                    resetApi = ReplacePseudoCode(resetApi, "resettext", navListMenu.ResetItemValue)
                    res = ReplacePseudoCode(res, "resetitemtag", resetApi)
                    res = ReplacePseudoCode(res, "fieldname", AppFunc.SanitizeStringVariable(navListMenu.FieldName, "_"))
                End If

                ' Nav classes build on the lowercased nav type, e.g. "Nav-Pills" that is vertical
                ' and justified gives "nav-pills flex-column nav-justified".
                Dim navclasses As String = navListMenu.NavType.ToLower
                If navListMenu.Vertical Then
                    navclasses &= " flex-column"
                End If
                If navListMenu.Justify Then
                    navclasses &= " nav-justified"
                End If
                If navListMenu.Fill Then
                    navclasses &= " nav-fill"
                End If

                'Menu Is Fixed position
                If navListMenu.Fixed Then
                    ' Fixed menus get sticky-top; others leave the position marker unfilled.
                    res = ReplacePseudoCode(res, "menufixedpositionclass", "sticky-top")
                End If



                res = ReplacePseudoCode(res, "wrapperclass", navListMenu.WrapperClass)
                res = ReplacePseudoCode(res, "navclass", navclasses)


                'add label title
                If navListMenu.Label.Trim <> "" Then
                    Dim compLabelText As String = CodeViews("anycomponenttitle")
                    compLabelText = ReplacePseudoCode(compLabelText, "text", navListMenu.Label)
                    res = ReplacePseudoCode(res, "title", compLabelText)
                    res = ReplacePseudoCode(res, "menuheadertitle", navListMenu.Label)
                End If

                SetComponentWrapperClass(res, navListMenu.WrapperClass)

                'Field name
                If navListMenu.FieldName <> "" Then
                    SetComponetVModelName(res, navListMenu.FieldName)
                    AddToApiFilterList(navListMenu.FieldName, navListMenu.FieldName, "=", "dbfilterrequest", navListMenu.FilterTag)

                End If


                'Component single filtertag
                res = ReplacePseudoCode(res, "singlefilteroption", " , " & navListMenu.SingleFilter.ToString.ToLower)
                strComp &= res


            End If

            'Add Row Page Content
            'Component : SubPage
            If comp.CompType = "SubPage" Then
                Dim pagecomp As PageComponent = DirectCast(comp.Component, PageComponent)
                Dim res As String = CodeViews("page_include_view")
                res = ReplacePseudoCode(res, "wrapperclass", pagecomp.WrapperClass)
                ' The linked page is found by comparing lowercased table and page names with
                ' TableName and PageName as stored, so the match needs those values in lowercase.
                ' If no table matches, reading ActionPages throws and the outer handler logs it,
                ' leaving this component without output.
                Dim linkedpage As ActionPage = ActiveTables.FirstOrDefault(Function(t) t.Name.ToLower = pagecomp.TableName).ActionPages.FirstOrDefault(Function(p) p.Name.ToLower = pagecomp.PageName)

                Dim path As String = pagecomp.Link
                If linkedpage.Type.ToLower = "add" Then

                    Dim viewProperties As String = ""
                    ' Each bound field with both a name and a value becomes a PHP array entry. A
                    ' plain value is quoted, e.g. "category" with "5" gives "'category' => "5",";
                    ' a value containing "$data" is written raw so it stays a PHP expression.
                    For Each field In pagecomp.AddComponent.FieldDataBind
                        If field.Value <> "" And field.FieldName <> "" Then
                            Dim val As String = field.Value

                            If val.Contains("$data") = False Then
                                val = """" & val & """"
                            End If

                            viewProperties &= "'" & AppFunc.SanitizeStringVariable(field.FieldName, "_") & "' => " & val & ","

                        End If
                    Next
                    If pagecomp.AddComponent.ShowHeader = False Then
                        viewProperties &= "'show_header' => false"
                    End If

                    If viewProperties <> "" Then
                        ' The trailing comma left by the last entry is trimmed before the list is
                        ' wrapped as an extra array argument.
                        viewProperties = viewProperties.Trim.Trim(",")
                        res = ReplacePseudoCode(res, "viewproperties", " , array( " & viewProperties & " )")

                    End If
                    If viewProperties <> "" Then
                        viewProperties = viewProperties.Trim.Trim(",")
                        res = ReplacePseudoCode(res, "viewproperties", " , array( " & viewProperties & " )")

                    End If
                    ' The reset-grids class is added only when the add settings ask for it.
                    If pagecomp.AddComponent.ResetGrids Then
                        res = ReplacePseudoCode(res, "resetgridclass", "reset-grids")
                    End If

                End If

                If linkedpage.Type.ToLower = "edit" Then

                    Dim viewProperties As String = ""
                    If pagecomp.EditComponent.ShowHeader = False Then
                        viewProperties &= "'show_header' => false"
                    End If

                    If viewProperties <> "" Then
                        viewProperties = viewProperties.Trim.Trim(",")
                        res = ReplacePseudoCode(res, "viewproperties", " , array( " & viewProperties & " )")

                    End If
                    If pagecomp.EditComponent.ResetGrids Then
                        res = ReplacePseudoCode(res, "resetgridclass", "reset-grids")
                    End If
                    ' Edit pages target one record: the record id is appended without single
                    ' quotes, e.g. "orders/edit" with "'7'" becomes "orders/edit/7".
                    path &= "/" & pagecomp.EditComponent.RecordID.Replace("'", "")
                End If

                If linkedpage.Type.ToLower = "list" Then
                    If pagecomp.ListComponent.ResetGrids Then
                        If pagecomp.AddComponent.ResetGrids Then
                            res = ReplacePseudoCode(res, "resetgridclass", "reset-grids")

                        End If
                        res = ReplacePseudoCode(res, "resetgridclass", "reset-grids")
                    End If
                    Dim viewProperties As String = ""
                    If pagecomp.ListComponent.ShowHeader = False Then
                        viewProperties &= "'show_header' => false"
                    End If

                    ' Footer and pagination entries start with a comma, so when the header entry
                    ' is missing the leading comma is trimmed, e.g. only ShowFooter off gives
                    ' "'show_footer' => false".
                    If pagecomp.ListComponent.ShowFooter = False Then
                        viewProperties &= ",'show_footer' => false"
                    End If

                    If pagecomp.ListComponent.Pagination = False Then
                        viewProperties &= ",'show_pagination' => false"
                    End If

                    If viewProperties <> "" Then
                        viewProperties = viewProperties.Trim.Trim(",")
                        res = ReplacePseudoCode(res, "viewproperties", " , array( " & viewProperties & " )")

                    End If

                    'If Has filter
                    If pagecomp.ListComponent.FilterBy <> "" Then
                        ' A list filter adds two path segments, field then value without quotes.
                        path &= "/" & pagecomp.ListComponent.FilterBy & "/" & pagecomp.ListComponent.FilterValue.Replace("'", "")
                    End If
                    Dim params As String = ""

                    If pagecomp.ListComponent.OrderyBy <> "" Then
                        ' Ordering ends with "&" so a limit can follow, e.g. "name", "ASC" and
                        ' limit "" give "orderby=name&ordertype=ASC&", which the trim below
                        ' reduces to "orderby=name&ordertype=ASC".
                        params = "orderby=" & pagecomp.ListComponent.OrderyBy & "&ordertype=" & pagecomp.ListComponent.OrderType & "&"
                    End If

                    If pagecomp.ListComponent.PageLimit <> "" Then
                        params &= "limit_count=" & pagecomp.ListComponent.PageLimit
                    End If

                    params = params.Trim("&")
                    ' The "?" is added even when params is empty, so a list page with no ordering
                    ' or limit gets a path ending in "?".
                    path &= "?" & params
                ElseIf linkedpage.Type.ToLower = "view" Then
                    Dim viewProperties As String = ""


                    If pagecomp.ViewComponent.ShowHeader = False Then
                        viewProperties &= "'show_header' => false"
                    End If

                    If pagecomp.ViewComponent.ShowFooter = False Then
                        viewProperties &= ",'show_footer' => false"
                    End If


                    If viewProperties <> "" Then
                        viewProperties = viewProperties.Trim.Trim(",")
                        res = ReplacePseudoCode(res, "viewproperties", " , array( " & viewProperties & " )")

                    End If
                    If pagecomp.ViewComponent.ResetGrids Then
                        res = ReplacePseudoCode(res, "resetgridclass", "reset-grids")
                    End If

                    ' View pages, like edit pages, append the record id without single quotes.
                    path &= "/" & pagecomp.ViewComponent.RecordID.Replace("'", "")
                End If

                ' The path is quoted here for every page type, after its segments and query string
                ' are complete.
                res = ReplacePseudoCode(res, "path", """" & path & """")

                strComp &= res

            End If

            'Component : CustomView
            If comp.CompType = "CustomView" Then

                Dim customView As CustomHtmlComponent = DirectCast(comp.Component, CustomHtmlComponent)
                ' Custom code is inserted as written inside a div carrying the __gridcolsize
                ' marker.
                Dim res As String = "<div class=""__gridcolsize"">" & customView.CustomCode & "</div>"
                ' Only this exact condition text is changed: its second test is rewritten to check
                ' the "search" query parameter instead of repeating $field_name.
                res = res.Replace("if(!empty($field_name) || !empty($field_name)", "if(!empty($field_name) || !empty($_GET['search'])")
                strComp &= res

            End If

            'Component Header Element
            If comp.CompType = "Header" Then
                Dim headerAdded As HeaderElementComponent = DirectCast(comp.Component, HeaderElementComponent)
                Dim res As String = CodeViews("htmlelement")
                res = ReplacePseudoCode(res, "tag", headerAdded.Tag)
                ' Header text is translated under "header_title", with the element's name as the
                ' third argument.
                res = ReplacePseudoCode(res, "text", SetDefaultHtmlTranslation("header_title", headerAdded.Text, headerAdded.Name))
                If Not headerAdded.CssClass = "" Then
                    ' The class is filled, with the extra flag set, only when a CSS class is
                    ' given.
                    res = ReplacePseudoCode(res, "class", headerAdded.CssClass, True)
                End If
                strComp &= res
            End If

            'Component : Menu
            If comp.CompType = "Menu" Then
                Dim pageMenu As MenuComponent = DirectCast(comp.Component, MenuComponent)
                Dim res As String = ""
                ' A menu with no items adds nothing, not even its wrapper.
                If pageMenu.MenuItems.Count > 0 Then
                    res = ""
                    res = CodeViews("page_menu_include")
                    If pageMenu.MobileResponsive Then
                        res = CodeViews("page_menu_include_responsive")
                    End If
                    If Not pageMenu.MenuHeaderTitle = "" Then
                        Dim mentitlehex As String = CodeViews("menutitleheader")
                        mentitlehex = ReplacePseudoCode(mentitlehex, "titletext", pageMenu.MenuHeaderTitle)
                        res = ReplacePseudoCode(res, "menuheadertitle", mentitlehex)
                    End If

                    Dim menuClass As String = ""
                    ' Style names are compared in lowercase: "nav tab", "nav pill" and "nav bar"
                    ' map to Bootstrap nav classes; any other style starts with an empty class.
                    If pageMenu.Style.ToLower = "nav tab" Then
                        menuClass = "nav nav-tabs"
                    ElseIf pageMenu.Style.ToLower = "nav pill" Then
                        menuClass = "nav nav-pills"

                    ElseIf pageMenu.Style.ToLower = "nav bar" Then
                        menuClass = "nav navbar-nav"

                    End If

                    If pageMenu.Stacked Then
                        ' The stack class is appended straight onto menuClass, so the
                        ' navstackclass template must supply its own separating space.
                        menuClass &= CodeViews("navstackclass")
                    End If

                    If pageMenu.Fixed Then
                        res = ReplacePseudoCode(res, "menufixedpositionclass", "sticky-top")
                    End If

                    Dim menuItems As String = ""
                    For Each menuEntry In pageMenu.MenuItems
                        ' An entry with submenus becomes a drop-down whose items are built from
                        ' the submenu list; other entries become single links.
                        If menuEntry.submenu.Count > 0 Then
                            'add drop down menus
                            Dim dropdown As String = CodeViews("dropdownnavitem")

                            dropdown = ReplacePseudoCode(dropdown, "label", menuEntry.label)
                            dropdown = ReplacePseudoCode(dropdown, "icon", menuEntry.icon)

                            'Submenu list
                            Dim submnlist As String = ""
                            For Each sub_menu In menuEntry.submenu
                                Dim dropdownmenu As String = CodeViews("dropdownmenuitemlist")
                                ' Leading slashes are removed from menu paths, e.g. "/orders/list"
                                ' becomes "orders/list".
                                Dim menupath As String = sub_menu.path.TrimStart("/")

                                dropdownmenu = ReplacePseudoCode(dropdownmenu, "icon", sub_menu.icon)
                                dropdownmenu = ReplacePseudoCode(dropdownmenu, "label", sub_menu.label)
                                dropdownmenu = ReplacePseudoCode(dropdownmenu, "path", menupath)


                                submnlist &= dropdownmenu

                            Next

                            dropdown = ReplacePseudoCode(dropdown, "menus", submnlist)


                            menuItems &= dropdown

                        Else
                            Dim menuItemList As String = CodeViews("menuitemlist")
                            Dim menupath As String = menuEntry.path.TrimStart("/")

                            menuItemList = ReplacePseudoCode(menuItemList, "icon", menuEntry.icon)
                            menuItemList = ReplacePseudoCode(menuItemList, "label", menuEntry.label)
                            menuItemList = ReplacePseudoCode(menuItemList, "path", menupath)

                            menuItems &= menuItemList

                        End If

                    Next

                    res = ReplacePseudoCode(res, "menus", menuItems)
                    ' The same class string fills both the menustyleclass and menuclass markers.
                    res = ReplacePseudoCode(res, "menustyleclass", menuClass)
                    res = ReplacePseudoCode(res, "menuclass", menuClass)


                    SetComponentWrapperClass(res, pageMenu.WrapperClass)

                    res = ReplacePseudoCode(res, "wrapperclass", pageMenu.WrapperClass)
                    strComp &= res

                End If


            End If

            'Component : DynamicMenu
            If comp.CompType = "DynamicMenu" Then
                Dim dynamicmenu As DynamicMenuComponent = DirectCast(comp.Component, DynamicMenuComponent)

                ' A dynamic menu without a data source produces no output and registers no query.
                If dynamicmenu.Datasource <> "" Then
                    Dim res As String = ""

                    res = CodeViews("page_dynamicmenu_include")
                    If dynamicmenu.MobileResponsive Then
                        res = CodeViews("page_dynamicmenu_include_reponsive")
                    End If
                    If Not dynamicmenu.MenuHeaderTitle = "" Then
                        res = ReplacePseudoCode(res, "menuheadertitle", dynamicmenu.MenuHeaderTitle)
                    End If

                    Dim menuClass As String = ""
                    If dynamicmenu.Style.ToLower = "nav tab" Then
                        menuClass = "nav nav-tabs"
                    ElseIf dynamicmenu.Style.ToLower = "nav pill" Then
                        menuClass = "nav nav-pills"

                    ElseIf dynamicmenu.Style.ToLower = "nav bar" Then
                        menuClass = "nav navbar-nav"

                    End If

                    If dynamicmenu.Stacked Then
                        menuClass &= CodeViews("navstackclass")
                    End If

                    If dynamicmenu.Fixed Then
                        res = ReplacePseudoCode(res, "menufixedpositionclass", "sticky-top")
                    End If


                    res = ReplacePseudoCode(res, "path", dynamicmenu.MenuLinkPath)
                    res = ReplacePseudoCode(res, "label", dynamicmenu.MenuLabel)
                    If Not dynamicmenu.Icon = "" Then
                        res = ReplacePseudoCode(res, "icon", dynamicmenu.Icon)
                    End If


                    res = ReplacePseudoCode(res, "menustyleclass", menuClass)

                    'add menu query
                    Dim queryPagename As String = AddComponentModelSqlQueryFunction(AppFunc.SanitizeStringVariable(dynamicmenu.Name, "_"), dynamicmenu.Datasource)
                    res = ReplacePseudoCode(res, "menuname", queryPagename)

                    SetComponentWrapperClass(res, dynamicmenu.WrapperClass)

                    res = ReplacePseudoCode(res, "wrapperclass", dynamicmenu.WrapperClass)


                    strComp &= res

                End If

            End If

            'Component : PlotChart
            If comp.CompType = "Chart" Then

                'include chart plugin
                Includechartplugin = True

                ' Chart errors are caught here and their stack trace logged, so a bad chart adds
                ' nothing while the outer handler is not reached.
                Try
                    Dim chart As ChartComponent = DirectCast(comp.Component, ChartComponent)

                    If chart.DataSet.Count > 0 Then

                        AddComponentModelChartFunction(chart)

                        ' The chart type is reduced to a Chart.js type name, e.g. "Polar Area
                        ' Chart" becomes "polar area chart", then "polararea", then "polarArea";
                        ' "Bar Chart" becomes "bar".
                        Dim chartKind As String = chart.Type.ToLower.Replace("chart", "").Replace(" ", "")
                        chartKind = chartKind.Replace("polararea", "polarArea")
                        Dim chartName As String = chart.ChartName

                        Dim res As String = CodeViews("chart_view")

                        res = ReplacePseudoCode(res, "title", chart.Title)
                        res = ReplacePseudoCode(res, "name", chartName)
                        res = ReplacePseudoCode(res, "description", chart.Description)
                        res = ReplacePseudoCode(res, "charttype", chartKind)
                        res = ReplacePseudoCode(res, "wrapperclass", chart.WrapperClass)

                        'Set Charot Option
                        If chartKind = "bar" Then
                            res = ReplacePseudoCode(res, "chartoption", CodeViews("barchart_option"))

                        ElseIf chartKind = "line" Then

                            res = ReplacePseudoCode(res, "chartoption", CodeViews("linechart_option"))

                        Else

                            res = ReplacePseudoCode(res, "chartoption", CodeViews("otherchart_option"))
                        End If

                        'add query datset
                        Dim alldataset As String = ""
                        ' Datasets are numbered from 0 in the order of DataSet.
                        Dim idata As Integer = 0
                        For Each chartData As ChartDataset In chart.DataSet
                            ' Default fill opacity is 0.9; a line dataset inside a bar chart gets
                            ' 0.5.
                            Dim alpha As Single = 0.9
                            Dim datasetCode As String
                            ' Pie and doughnut use the pie dataset template; a bar chart uses the
                            ' bar template except for its line datasets; every other kind uses the
                            ' point template.
                            If chartKind = "pie" Or chartKind = "doughnut" Then
                                datasetCode = CodeViews("chart_dataset_pie")
                            ElseIf chartKind = "bar" Then
                                If chartData.ChartType.ToLower = "line" Then
                                    datasetCode = CodeViews("chart_dataset_point")
                                    alpha = 0.5
                                Else
                                    datasetCode = CodeViews("chart_dataset_bar")
                                End If
                            Else
                                datasetCode = CodeViews("chart_dataset_point")

                            End If

                            datasetCode = ReplacePseudoCode(datasetCode, "datasettitle", chartData.Title)
                            datasetCode = ReplacePseudoCode(datasetCode, "num", idata)
                            ' Colors are uppercased so the keywords below match in any case, then
                            ' the function prefixes are lowercased again, e.g. "rgba(255, 0, 0,
                            ' 0.5)" keeps its form and "#ff0000" becomes "#FF0000".
                            Dim bgcolr As String = chartData.BackgroundColor.ToUpper.Replace("RGBA", "rgba").Replace("RGB", "rgb")
                            Dim pointbgcolr As String = chartData.PointBackgroundColor.ToUpper.Replace("RGBA", "rgba").Replace("RGB", "rgb")
                            Dim bcolr As String = chartData.BorderColor.ToUpper.Replace("RGBA", "rgba").Replace("RGB", "rgb")

                            ' An empty or NOCOLOR background turns fill off; the random choices
                            ' insert a color template; any other value is used as a literal CSS
                            ' color with fill on.
                            If bgcolr = "" Or bgcolr = "NOCOLOR" Then
                                datasetCode = ReplacePseudoCode(datasetCode, "fill", "fill:false,")

                            ElseIf bgcolr = "RANDOMDIFFERENTCOLOR" Then
                                datasetCode = ReplacePseudoCode(datasetCode, "backgroundColor", "backgroundColor:" & CodeViews("chartrandomdifferentcolor"))

                                ' A line chart with more than one dataset uses opacity 0.5 for
                                ' random colors so overlapping areas stay visible; otherwise the
                                ' alpha chosen above is used.
                                If chartKind = "line" And chart.DataSet.Count > 1 Then
                                    datasetCode = ReplacePseudoCode(datasetCode, "randommcoloropacity", "0.5")

                                Else

                                    datasetCode = ReplacePseudoCode(datasetCode, "randommcoloropacity", alpha)
                                End If
                            ElseIf bgcolr = "RANDOMSINGLECOLOR" Then
                                datasetCode = ReplacePseudoCode(datasetCode, "fill", "fill:true,")
                                datasetCode = ReplacePseudoCode(datasetCode, "backgroundColor", "backgroundColor:" & CodeViews("chartrandomsamecolor"))

                                If chartKind = "line" And chart.DataSet.Count > 1 Then
                                    datasetCode = ReplacePseudoCode(datasetCode, "randommcoloropacity", "0.5")

                                Else

                                    datasetCode = ReplacePseudoCode(datasetCode, "randommcoloropacity", alpha)

                                End If

                            Else
                                datasetCode = ReplacePseudoCode(datasetCode, "fill", "fill:true,")
                                datasetCode = ReplacePseudoCode(datasetCode, "backgroundColor", "backgroundColor:'" & bgcolr & "',")

                            End If


                            '## add border width and color #
                            If bcolr <> "" And bcolr <> "NOCOLOR" And bcolr <> "DEFAULT" Then

                                datasetCode = ReplacePseudoCode(datasetCode, "borderColor", "borderColor:'" & bcolr & "',")

                            End If

                            If pointbgcolr <> "" And pointbgcolr <> "NOCOLOR" And pointbgcolr <> "DEFAULT" Then

                                datasetCode = ReplacePseudoCode(datasetCode, "pointBackgroundColor", "pointBackgroundColor:'" & pointbgcolr & "',")

                            End If

                            Dim borderwidth As Integer = chartData.BorderWidth
                            '## add point configuration ##
                            datasetCode = ReplacePseudoCode(datasetCode, "pointRadius", "pointRadius:" & chartData.PointRadius & ",")
                            datasetCode = ReplacePseudoCode(datasetCode, "pointStyle", "pointStyle:'" & chartData.PointStyle & "',")
                            datasetCode = ReplacePseudoCode(datasetCode, "borderWidth", "borderWidth:" & borderwidth & ",")
                            datasetCode = ReplacePseudoCode(datasetCode, "lineTension", "lineTension:" & chartData.LineTension & ",")
                            datasetCode = ReplacePseudoCode(datasetCode, "steppedLine", "steppedLine:" & chartData.SteppedLine.ToString.ToLower & ",")
                            ' multi axis config #
                            datasetCode = ReplacePseudoCode(datasetCode, "type", "type:'" & chartData.ChartType.ToLower & "',")

                            alldataset &= datasetCode
                            idata += 1

                        Next

                        'Instance of all datasets
                        alldataset = alldataset.Trim.Trim(",")

                        ' Dataset blocks end with commas; the trailing one is trimmed before they
                        ' are inserted.
                        res = ReplacePseudoCode(res, "datasets", alldataset)
                        ' The chart's name is used both as its element name and as its data path.
                        res = ReplacePseudoCode(res, "datapath", chart.ChartName)
                        res = ReplacePseudoCode(res, "ylabelstring", chart.YAxisLabel)
                        res = ReplacePseudoCode(res, "xlabelstring", chart.XAxisLabel)

                        strComp &= res

                    End If

                Catch ex As Exception
                    SetPublishLog(ex.StackTrace)
                End Try
            End If

        Catch ex As Exception

            ' Only the message is logged here; the Return below still runs, so callers get
            ' whatever markup was built before the error.
            Writelog(ex.Message, True)

        End Try

        ' Icon markers in the whole component are processed once at the end, including markup
        ' returned by the nested calls.
        Return ReplacePagePseudoIcons(strComp)
    End Function

End Class
