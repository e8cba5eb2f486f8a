''' <summary>
''' Reads the DocumentText of a new cytology2.TabBrowser's WebBrowser, strips comments, scripts,
''' noscript and style blocks from a lowercased copy, and builds a tree of the names, tag names, ids
''' and forms found in it. Load fills htmlCode and calls treeSet, which cleans the text and calls
''' one helper per branch. Each helper finds its branch by a fixed child index, so the branches must
''' be added in that order. Selecting a node turns its path into a WebBrowser.Document expression in
''' TextResult, highlights the matching markup with the chosen occurrence in bold red, and offers
''' member calls in ComboOption to append. All searches are plain substring splits on the shared
''' htmlCode field.
''' </summary>
Public Class FormHtml
    ''' <summary>
    ''' Holds the document text; once treeSet has run it holds the lowercased, stripped copy that
    ''' htmlHighright splits, so highlighting follows the tree rather than the original text.
    ''' </summary>
    Private htmlCode As String

    Private Sub FormHtml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim st As New cytology2.TabBrowser

        htmlCode = st.WebBrowser.DocumentText
        RichTextHtmlOriginal.Text = htmlCode

        ' treeSet rewrites htmlCode in place, so the original has to be copied to
        ' RichTextHtmlOriginal before this call.
        Call treeSet()

    End Sub

    ''' <summary>
    ''' Passes Nothing for both arguments, which the Load handler never reads.
    ''' </summary>
    Private Sub ButtonReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReload.Click
        'HTMLを再取得してセット
        Call FormHtml_Load(Nothing, Nothing)
    End Sub

    Private Sub treeSet()
        ' Lowercasing makes the lowercase literals searched below and the tree labels match markup
        ' written in any case.
        htmlCode = htmlCode.ToLower & "   "
        Dim sp1 As Integer
        Dim sp2 As Integer

        ' Each pass cuts from the first opener through the end of the first closer. For
        ' "ab<!--x-->cd", sp1 = 2 and sp2 = 7 + 3 = 10, leaving "abcd". The loop runs while both
        ' markers occur after position 0.
        While htmlCode.IndexOf("<!--") > 0 AndAlso htmlCode.IndexOf("-->") > 0

            sp1 = htmlCode.IndexOf("<!--")
            sp2 = htmlCode.IndexOf("-->") + 3

            htmlCode = htmlCode.Substring(0, sp1) + htmlCode.Substring(sp2)
        End While

        ' The +8, +10 and +7 in the loops below are the lengths of "/script>", "/noscript>" and
        ' "/style>", so the closing tag is cut along with the block.
        While htmlCode.IndexOf("<script") > 0 AndAlso htmlCode.IndexOf("/script>") > 0

            sp1 = htmlCode.IndexOf("<script")
            sp2 = htmlCode.IndexOf("/script>") + 8

            htmlCode = htmlCode.Substring(0, sp1) + htmlCode.Substring(sp2)
        End While

        While htmlCode.IndexOf("<noscript") > 0 AndAlso htmlCode.IndexOf("/noscript>") > 0

            sp1 = htmlCode.IndexOf("<noscript")
            sp2 = htmlCode.IndexOf("/noscript>") + 10

            htmlCode = htmlCode.Substring(0, sp1) + htmlCode.Substring(sp2)
        End While

        While htmlCode.IndexOf("<style") > 0 AndAlso htmlCode.IndexOf("/style>") > 0

            sp1 = htmlCode.IndexOf("<style")
            sp2 = htmlCode.IndexOf("/style>") + 7

            htmlCode = htmlCode.Substring(0, sp1) + htmlCode.Substring(sp2)
        End While

        ' RichTextHtml shows the stripped text until htmlHighright clears and refills it.
        RichTextHtml.Text = htmlCode

        ' BeginUpdate and EndUpdate keep the tree from redrawing for every node added.
        TreeView1.BeginUpdate()
        TreeView1.Nodes.Clear()

        ' The helpers reach their branch by index: Nodes(0) is Document, and its children are All
        ' (holding GetElementsByName) at 0, GetElementsByTagName at 1, GetElementById at 2 and
        ' Forms at 3. Reordering these Add calls would put nodes under the wrong branch. The
        ' labels also drive the Select Case in TreeView1_AfterSelect.
        TreeView1.Nodes.Add("Document")

        TreeView1.Nodes(0).Nodes.Add("All")
        TreeView1.Nodes(0).Nodes(0).Nodes.Add("GetElementsByName")
        Call treeSetName(htmlCode)

        TreeView1.Nodes(0).Nodes.Add("GetElementsByTagName")
        Call treeSetTagName(htmlCode)

        TreeView1.Nodes(0).Nodes.Add("GetElementById")
        Call treeSetId(htmlCode)

        TreeView1.Nodes(0).Nodes.Add("Forms")
        Call treeSetForm(htmlCode)

        TreeView1.Nodes(0).Expand()
        TreeView1.Nodes(0).Nodes(0).Expand()

        TreeView1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Counts each distinct name= value and adds it under GetElementsByName with numbered children
    ''' 0 to count-1. For `&lt;input name="a"&gt;&lt;input name=b&gt;`, the split gives "&lt;input
    ''' ", `"a"&gt;&lt;input ` and "b&gt;". The first is skipped because it starts with "&lt;". The
    ''' second yields a, taken between the first two quotes. The third yields b, taken up to a space
    ''' or "&gt;".
    ''' </summary>
    Private Sub treeSetName(ByVal htmlCode As String)
        Dim flags As Boolean
        Dim sp As String() = Split(htmlCode, "name=")
        Dim nameList(-1) As String
        Dim nameListCount(-1) As Integer

        Dim code As String

        For Each code In sp
            If code.StartsWith("<") = True Then
                Continue For
            ElseIf code.StartsWith(Chr(34)) = True Then
                Dim sp2 = code.Split(Chr(34))
                Dim name As String = sp2(1)

                'すでに配列にある場合はカウントアップ
                flags = False
                Dim ii As Integer
                ' Linear search over the names seen so far; a repeat raises its count in the
                ' parallel array at the same index.
                For ii = 0 To nameList.Length - 1

                    If nameList(ii) = name Then
                        nameListCount(ii) += 1
                        flags = True
                        Exit For
                    End If

                Next

                '配列になければ追加
                If flags = False Then
                    ' Each new name grows both arrays, so the same index refers to the same name
                    ' in both.
                    ReDim Preserve nameList(nameList.Length)
                    ReDim Preserve nameListCount(nameList.Length)
                    nameList(nameList.Length - 1) = name
                    nameListCount(nameList.Length - 1) = 1

                End If

            Else

                ' An unquoted value ends at the first space or ">". A value in single quotes also
                ' takes this path and keeps its quotes.
                Dim sp2 = code.Split(" "c, ">"c)
                Dim name As String = sp2(0)

                'すでに配列にある場合はカウントアップ
                flags = False
                Dim ii As Integer
                For ii = 0 To nameList.Length - 1

                    If nameList(ii) = name Then
                        nameListCount(ii) += 1
                        flags = True
                        Exit For
                    End If

                Next

                '配列になければ追加
                If flags = False Then
                    ReDim Preserve nameList(nameList.Length)
                    ReDim Preserve nameListCount(nameList.Length)
                    nameList(nameList.Length - 1) = name
                    nameListCount(nameList.Length - 1) = 1
                End If

            End If
        Next

        Dim kk As Integer
        Dim jj As Integer

        For kk = 0 To nameList.Length - 1

            ' Names are added in array order, so Nodes(kk) is the node just added for
            ' nameList(kk).
            TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes.Add(nameList(kk))

            For jj = 0 To nameListCount(kk) - 1

                TreeView1.Nodes(0).Nodes(0).Nodes(0).Nodes(kk).Nodes.Add(jj.ToString)

            Next

        Next

    End Sub


    ''' <summary>
    ''' Splitting on "&lt;" leaves each tag name at the start of a piece. Empty pieces, closing tags
    ''' and "!" declarations are skipped, and the name runs to the first space or "&gt;". Counting
    ''' works as in treeSetName, so "&lt;p&gt;a&lt;p class=x&gt;" gives node p with children 0 and
    ''' 1.
    ''' </summary>
    Private Sub treeSetTagName(ByVal htmlCode As String)
        Dim flags As Boolean
        Dim sp As String() = Split(htmlCode, "<")
        Dim tagNameList(-1) As String
        Dim tagNameListCount(-1) As Integer

        Dim code As String

        For Each code In sp
            If code = "" _
            OrElse code.StartsWith("/") = True _
            OrElse code.StartsWith("!") = True Then
                Continue For
            Else
                Dim sp2 = code.Split(" "c, ">"c)
                Dim name As String = sp2(0)

                'すでに配列にある場合はカウントアップ
                flags = False
                Dim ii As Integer
                For ii = 0 To tagNameList.Length - 1

                    If tagNameList(ii) = name Then
                        tagNameListCount(ii) += 1
                        flags = True
                        Exit For
                    End If

                Next

                '配列になければ追加
                If flags = False Then
                    ReDim Preserve tagNameList(tagNameList.Length)
                    ReDim Preserve tagNameListCount(tagNameList.Length)
                    tagNameList(tagNameList.Length - 1) = name
                    tagNameListCount(tagNameList.Length - 1) = 1
                End If
            End If
        Next

        Dim kk As Integer
        Dim jj As Integer

        For kk = 0 To tagNameList.Length - 1

            TreeView1.Nodes(0).Nodes(1).Nodes.Add(tagNameList(kk))

            For jj = 0 To tagNameListCount(kk) - 1

                TreeView1.Nodes(0).Nodes(1).Nodes(kk).Nodes.Add(jj.ToString)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Same parse as treeSetName on "id=", but with no counting. Every occurrence is appended, so a
    ''' repeated id appears as several sibling nodes and no index children are added.
    ''' </summary>
    Private Sub treeSetId(ByVal htmlCode As String)
        Dim sp As String() = Split(htmlCode, "id=")
        Dim nameList(-1) As String

        Dim code As String

        For Each code In sp
            If code.StartsWith("<") = True Then
                Continue For
            ElseIf code.StartsWith(Chr(34)) = True Then
                Dim sp2 = code.Split(Chr(34))
                Dim name As String = sp2(1)

                ReDim Preserve nameList(nameList.Length)
                nameList(nameList.Length - 1) = name

            Else
                Dim sp2 = code.Split(" "c, ">"c)
                Dim name As String = sp2(0)

                ReDim Preserve nameList(nameList.Length)
                nameList(nameList.Length - 1) = name

            End If
        Next

        Dim kk As Integer

        For kk = 0 To nameList.Length - 1

            TreeView1.Nodes(0).Nodes(2).Nodes.Add(nameList(kk))

        Next

    End Sub

    ''' <summary>
    ''' Split yields one more piece than there are "&lt;form" matches, so looping to Length - 2 adds
    ''' one node per form, numbered from 0. With no form there is one piece and no node.
    ''' </summary>
    Private Sub treeSetForm(ByVal htmlCode As String)
        Dim sp As String() = Split(htmlCode, "<form")

        Dim kk As Integer

        For kk = 0 To sp.Length - 2

            TreeView1.Nodes(0).Nodes(3).Nodes.Add(kk.ToString)

        Next

    End Sub

    ''' <summary>
    ''' Copies the generated expression, including any appended option, and confirms it in a message
    ''' box titled with Form1.APPNAME.
    ''' </summary>
    Private Sub ButtonClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClipboard.Click
        'クリップボードにコピー
        System.Windows.Forms.Clipboard.SetText(TextResult.Text)

        MessageBox.Show(Me, "クリップボードへコピーしました" & vbCrLf & vbCrLf & TextResult.Text, Form1.APPNAME,
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Walks the selected node's path from the root to build searchStr, the expression for
    ''' TextResult. It also builds searchStr1 and searchStr2, the quoted and unquoted markup to
    ''' highlight, and flags telling htmlCodeOption which members fit. For the path
    ''' Document,All,GetElementsByName,q,0 this gives
    ''' .WebBrowser.Document.All.GetElementsByName("q")(0), with searchStr1 name="q", searchStr2
    ''' name=q and searchNum 0.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        If TreeView1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Dim ff As String
        Dim searchStr As String = ".WebBrowser"
        Dim searchNum As Integer = 0

        Dim searchStr1 As String = ""
        Dim searchStr2 As String = ""

        Dim selectByNameFlag As Boolean = False
        Dim selectByTagNameFlag As Boolean = False
        Dim selectByIdFlag As Boolean = False
        Dim selectFormsFlag As Boolean = False
        Dim selectNumFlag As Boolean = False
        Dim selectItemFlag As Boolean = False

        ' The separator is set before FullPath is read so the split below gives one entry per tree
        ' level; a label containing a comma would become two steps.
        TreeView1.PathSeparator = ","

        Dim fullpath As String = TreeView1.SelectedNode.FullPath

        Dim File As String() = fullpath.Split(New Char() {","c})

        For Each ff In File

            Select Case ff
                Case "Document", "All"
                    searchStr += "." & ff

                Case "GetElementsByName"
                    searchStr += "." & ff
                    searchStr1 = "name="
                    searchStr2 = "name="
                    selectByNameFlag = True

                Case "GetElementsByTagName"
                    searchStr += "." & ff
                    searchStr2 = "<"
                    selectByTagNameFlag = True

                Case "GetElementById"
                    searchStr += "." & ff
                    searchStr1 = "id="
                    searchStr2 = "id="
                    selectByIdFlag = True

                Case "Forms"
                    searchStr += "." & ff
                    searchStr2 = "<form"
                    selectFormsFlag = True
                    ' Forms sets selectItemFlag at once, so selecting the Forms node itself
                    ' highlights every "<form".
                    selectItemFlag = True

                Case ""
                    Continue For

                Case Else
                    ' A step of digits only is an index node. It is added as (n) and used as the
                    ' match number to highlight; any other text becomes a quoted argument.
                    Select Case True
                        ' Trim strips digits from both ends, leaving "" only for an all-digit
                        ' step. searchNum = ff relies on implicit string-to-integer conversion.
                        Case ff.Trim("0123456789".ToCharArray()) = ""
                            searchStr += "(" & ff & ")"
                            searchNum = ff
                            selectNumFlag = True
                            Continue For
                    End Select

                    searchStr += "(" & Chr(34) & ff & Chr(34) & ")"

                    ' searchStr1 is non-empty only under name and id, where it takes the quoted
                    ' form, such as name="q"; searchStr2 takes the bare form, such as name=q.
                    If searchStr1 <> "" Then
                        searchStr1 += Chr(34) & ff & Chr(34)
                        selectItemFlag = True
                    End If

                    If searchStr2 <> "" Then
                        searchStr2 += ff
                        selectItemFlag = True

                        ' For tags, searchStr2 "<div" becomes searchStr1 "<div " for a tag with
                        ' attributes and searchStr2 "<div>" for a bare tag, so both forms get
                        ' highlighted.
                        If selectByTagNameFlag Then
                            searchStr1 = searchStr2 + " "
                            searchStr2 += ">"
                        End If

                    End If

            End Select
        Next

        ' TextResult is set before htmlCodeOption resets ComboOption, so it carries the option
        ' that was chosen when this handler ran.
        TextResult.Text = searchStr + ComboOption.Text

        ' A path with no item step (Document, All or a branch label alone, other than Forms)
        ' highlights nothing and leaves the options as they were.
        If selectItemFlag Then
            LabelSearch.Text = searchStr1 + "  " + searchStr2

            'HTML強調
            Call htmlHighright(searchStr1, searchStr2, searchNum)

            'オプション表示
            Call htmlCodeOption(selectByNameFlag, selectByTagNameFlag, selectByIdFlag, selectFormsFlag, selectNumFlag, selectItemFlag)
        Else
            LabelSearch.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds RichTextHtml piece by piece: gray for ordinary text and a marker before each match.
    ''' startPos records where each marker starts so the caret can jump to match searchNum. Matches
    ''' of searchStr1 split the text first, and matches of searchStr2 inside each piece are counted
    ''' in between, all in document order.
    ''' </summary>
    Private Sub htmlHighright(ByVal searchStr1 As String, ByVal searchStr2 As String, ByVal searchNum As Integer)
        Dim flags As Boolean
        Dim startPos(100) As Integer
        Dim startPosCount As Integer = 0
        Dim searchNumCount As Integer = 0

        RichTextHtml.Clear()

        ' Split with an empty delimiter returns the whole text as one piece, so for tags and forms
        ' (searchStr1 "") the else branch searches for searchStr2 alone. Example: `a name="q" b
        ' name=q c` with searchNum 1 splits into "a " and " b name=q c". The second piece splits
        ' on name=q, giving orange name="q" as match 0 and red name=q as match 1.
        Dim sp As String() = Split(htmlCode, searchStr1)
        If sp.Length > 1 Then
            flags = True

            For Each ss As String In sp
                Dim sp2 As String() = Split(ss, searchStr2)
                If sp2.Length > 1 Then
                    ' The first piece follows the searchStr1 match that ended ss, the later ones a
                    ' searchStr2 match.
                    Dim mark As String = searchStr1

                    ' flags marks the first piece of the text, before the first match, which gets
                    ' no marker in front of it. Every later piece is preceded by its marker, drawn
                    ' red when it is match number searchNum and orange otherwise.
                    For Each ss2 As String In sp2
                        'テキスト表示
                        If flags = False Then
                            startPos(startPosCount) = RichTextHtml.TextLength
                            startPosCount += 1

                            ' A full array grows by 100 slots, keeping startPosCount within
                            ' bounds.
                            If startPos.Length = startPosCount Then
                                ReDim Preserve startPos(startPos.Length + 100)
                            End If

                            If searchNumCount = searchNum Then
                                Call htmlCodeAddText(mark, Color.Red)
                            Else
                                Call htmlCodeAddText(mark, Color.DarkOrange)
                            End If
                            searchNumCount += 1

                        Else
                            flags = False
                        End If

                        Call htmlCodeAddText(ss2, Color.Gray)
                        mark = searchStr2
                    Next
                Else

                    'テキスト表示
                    If flags = False Then
                        startPos(startPosCount) = RichTextHtml.TextLength
                        startPosCount += 1

                        If startPos.Length = startPosCount Then
                            ReDim Preserve startPos(startPos.Length + 100)
                        End If

                        If searchNumCount = searchNum Then
                            Call htmlCodeAddText(searchStr1, Color.Red)
                        Else
                            Call htmlCodeAddText(searchStr1, Color.DarkOrange)
                        End If
                        searchNumCount += 1

                    Else
                        flags = False
                    End If

                    Call htmlCodeAddText(ss, Color.Gray)
                End If

            Next

        Else
            Dim sp2 As String() = Split(htmlCode, searchStr2)
            If sp2.Length > 1 Then
                flags = True

                For Each ss2 As String In sp2
                    'テキスト表示
                    If flags = False Then
                        startPos(startPosCount) = RichTextHtml.TextLength
                        startPosCount += 1

                        If startPos.Length = startPosCount Then
                            ReDim Preserve startPos(startPos.Length + 100)
                        End If

                        If searchNumCount = searchNum Then
                            Call htmlCodeAddText(searchStr2, Color.Red)
                        Else
                            Call htmlCodeAddText(searchStr2, Color.DarkOrange)
                        End If
                        searchNumCount += 1

                    Else
                        flags = False
                    End If

                    Call htmlCodeAddText(ss2, Color.Gray)
                Next
            Else
                ' With no match, startPos stays all zero and the caret below goes to the start.
                Call htmlCodeAddText(htmlCode, Color.Gray)
            End If
        End If

        ' searchNum is 0 when the path had no index step, so the view scrolls to the first match.
        RichTextHtml.SelectionStart = startPos(searchNum)
        RichTextHtml.Focus()
        RichTextHtml.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' Appends str in the given color, bold for red and regular otherwise, taking font family and
    ''' size from the current selection font.
    ''' </summary>
    Private Sub htmlCodeAddText(ByVal str As String, ByVal col As Color)

        RichTextHtml.SelectionColor = col

        Dim fnt As Font

        If col.Equals(Color.Red) Then
            fnt = New Font(RichTextHtml.SelectionFont.FontFamily, _
                                       RichTextHtml.SelectionFont.Size, FontStyle.Bold)
        Else
            fnt = New Font(RichTextHtml.SelectionFont.FontFamily,
                                       RichTextHtml.SelectionFont.Size, FontStyle.Regular)
        End If

        RichTextHtml.SelectionFont = fnt

        ' After Clear and after each insertion the caret sits at the end with nothing selected, so
        ' replacing the empty selection appends str with the formatting set above.
        RichTextHtml.SelectedText += str


    End Sub

    ''' <summary>
    ''' Element members are offered for a numbered name or tag element or for any id selection;
    ''' submit is offered only for a numbered form. Other selections leave the box empty and
    ''' disabled. The leading empty item lets the user return to the bare expression.
    ''' </summary>
    Private Sub htmlCodeOption(ByVal selectByNameFlag As Boolean, ByVal selectByTagNameFlag As Boolean, ByVal selectByIdFlag As Boolean, ByVal selectFormsFlag As Boolean, ByVal selectNumFlag As Boolean, ByVal selectItemFlag As Boolean)
        ComboOption.Items.Clear()
        ' The box is emptied with its list, as Windows does; a text left behind would be picked
        ' again when the drop-down closes, rebuilding the example a second time.
        ComboOption.Text = ""
        ComboOption.Enabled = False

        If (selectByNameFlag AndAlso selectNumFlag) _
        OrElse (selectByTagNameFlag AndAlso selectNumFlag) _
        OrElse selectByIdFlag Then
            ComboOption.Items.Add("")
            ComboOption.Items.Add(".innerText = " & Chr(34) & "テキスト" & Chr(34))
            ComboOption.Items.Add(".innerHtml = " & Chr(34) & "HTML文" & Chr(34))
            ComboOption.Items.Add(".SetAttribute(" & Chr(34) & "value" & Chr(34) & ", " & Chr(34) & "値" & Chr(34) & ")")
            ComboOption.Items.Add(".GetAttribute(" & Chr(34) & "value" & Chr(34) & ")")
            ComboOption.Items.Add(".InvokeMember(" & Chr(34) & "click" & Chr(34) & ")")

            ComboOption.Enabled = True

        ElseIf selectFormsFlag Then
            If selectNumFlag Then
                ComboOption.Items.Add("")
                ComboOption.Items.Add(".InvokeMember(" & Chr(34) & "submit" & Chr(34) & ")")

                ComboOption.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reruns the selection handler so TextResult is rebuilt with the chosen option appended. The
    ''' handler reads only TreeView1.SelectedNode, so Nothing is passed for both arguments.
    ''' </summary>
    Private Sub ComboOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboOption.SelectedIndexChanged
        TreeView1_AfterSelect(Nothing, Nothing)

    End Sub

End Class
