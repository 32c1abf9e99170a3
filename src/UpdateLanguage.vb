' Relabels a form and its nested controls from the program's string resources, using each
' control's Tag as the resource key. LoadResStrings walks the form's Controls collection and picks
' a branch by the exact runtime type name. It then descends a fixed number of levels into group
' boxes, tab pages, menus and tool strips, writing Text or ToolTipText. The shared ResourceManager
' resolves keys against the thread's current UI culture, so setting that culture before calling
' LoadResStrings on a form decides which language appears.
Imports System.Resources

Public Class UpdateLanguage
    ''' <summary>
    ''' Created once per instance. GetString looks the key up for the current UI culture, falls back
    ''' to the neutral Main.Strings set, and returns Nothing when no set has the key.
    ''' </summary>
    Private ResrcF As New ResourceManager("Main.Strings", GetType(frmMain).Assembly) 'створюємо підключення до бази ресурсів програми

    ''' <summary>
    ''' Only the levels spelled out below are visited, so controls nested deeper, or of types not
    ''' listed, keep their designer text. TypeName gives the exact class name, so a subclass of
    ''' Button or Label is not matched.
    ''' </summary>
    Public Sub LoadResStrings(ByVal frm As Form)
        Try
            Dim control As Control
            Dim control2 As Control
            Dim control3 As Control
            Dim control4 As Control
            Dim msnu As MenuStrip
            Dim ToolStripContainer1 As ToolStripContainer
            Dim toost As ToolStrip
            ' These are declared As Object so HasDropDownItems, DropDown, Tag and Text are
            ' resolved by late binding at run time, which needs Option Strict Off.
            Dim objitm As Object
            Dim objitm2 As Object
            Dim objitm3 As Object
            Dim objitm8 As Object
            Dim buton As Object
            ' The form's own Tag is the key for its caption. A null Tag makes GetString throw,
            ' which jumps to the handler at the end and leaves every later control untranslated.
            frm.Text = ResrcF.GetString(frm.Tag) 'задаємо назву для форми

            For Each control In frm.Controls 'цикл перебору елементів на формі
                Select Case TypeName(control)
                    Case "Label" 'задаємо назву елементу підпис
                        control.Text = ResrcF.GetString(control.Tag)

                    Case "Button" 'задаємо назви елементу кнопка
                        control.Text = ResrcF.GetString(control.Tag)
                    ' The group box caption and its direct children are labelled, but a group box
                    ' nested inside this one is not entered.
                    Case "GroupBox" 'задаємо назви групувальному елементу та його дочірнім елементам
                        control.Text = ResrcF.GetString(control.Tag)
                        If control.HasChildren = True Then 'перевірка чи є дочірні
                            For Each control2 In control.Controls
                                Select Case TypeName(control2)
                                    Case "Label" 'задаємо назви для підписів
                                        control2.Text = ResrcF.GetString(control2.Tag)


                                    Case "Button" 'задаємо назви для кнопок
                                        control2.Text = ResrcF.GetString(control2.Tag)

                                        ' Its text is assigned and then cleared, so this button
                                        ' always ends up with no caption whatever the resource
                                        ' holds.
                                        If control2.Name = "btnOpen" Then
                                            control2.Text = ""
                                        End If

                                    Case "RadioButton" 'задаємо назви для радіо кнопок
                                        control2.Text = ResrcF.GetString(control2.Tag)
                                    Case "CheckBox" 'задаємо назви для checkbox-ів
                                        control2.Text = ResrcF.GetString(control2.Tag)

                                End Select
                            Next
                        End If
                    Case "PictureBox"
                        ' Up to four menu levels are walked, and each item's children are labelled
                        ' before the item itself. Fourth-level items are assigned whatever their
                        ' type, while items on the first three levels are touched only if they are
                        ' ToolStripMenuItem.
                        For Each objitm In control.ContextMenuStrip.Items 'задаємо назви полям з випадаючого меню даної корзини
                            If TypeName(objitm) = "ToolStripMenuItem" Then
                                If objitm.HasDropDownItems = True Then
                                    For Each objitm8 In objitm.DropDown.Items
                                        If TypeName(objitm8) = "ToolStripMenuItem" Then
                                            If objitm8.HasDropDownItems = True Then
                                                For Each objitm3 In objitm8.DropDown.Items
                                                    If TypeName(objitm3) = "ToolStripMenuItem" Then
                                                        If objitm3.HasDropDownItems = True Then
                                                            For Each buton In objitm3.DropDown.Items
                                                                buton.Text = ResrcF.GetString(buton.Tag)
                                                            Next
                                                        End If
                                                        objitm3.Text = ResrcF.GetString(objitm3.Tag)
                                                    End If
                                                Next
                                            End If
                                            objitm8.Text = ResrcF.GetString(objitm8.Tag)
                                        End If
                                    Next
                                End If
                                objitm.Text = ResrcF.GetString(objitm.Tag)
                            End If
                        Next
                    Case "MenuStrip"
                        ' This is an implicit narrowing from Control to MenuStrip, and the exact
                        ' type-name match above guarantees the cast succeeds.
                        msnu = control
                        ' This is the same four-level walk as the context menu above, applied to
                        ' the form's main menu.
                        For Each objitm In msnu.Items 'задаємо назви полям основного меню
                            If TypeName(objitm) = "ToolStripMenuItem" Then
                                If objitm.HasDropDownItems = True Then
                                    For Each objitm2 In objitm.DropDown.Items
                                        If TypeName(objitm2) = "ToolStripMenuItem" Then
                                            If objitm2.HasDropDownItems = True Then
                                                For Each objitm3 In objitm2.DropDown.Items
                                                    If TypeName(objitm3) = "ToolStripMenuItem" Then
                                                        If objitm3.HasDropDownItems = True Then
                                                            For Each buton In objitm3.DropDown.Items
                                                                buton.Text = ResrcF.GetString(buton.Tag)
                                                            Next
                                                        End If
                                                        objitm3.Text = ResrcF.GetString(objitm3.Tag)
                                                    End If
                                                Next
                                            End If
                                            objitm2.Text = ResrcF.GetString(objitm2.Tag)
                                        End If
                                    Next
                                End If
                                objitm.Text = ResrcF.GetString(objitm.Tag)
                            End If
                        Next
                    Case "ToolStripContainer" 'задаємо назви елементам що є в контейнері
                        ToolStripContainer1 = control
                        ' Only tool strips in the top panel are visited, so the side and bottom
                        ' panels are not translated.
                        For Each control3 In ToolStripContainer1.TopToolStripPanel.Controls

                            If TypeName(control3) = "ToolStrip" Then
                                toost = control3
                                For Each objitm In toost.Items
                                    ' Only ToolStripButton items get a tooltip, and other item
                                    ' kinds such as separators or drop-down buttons are skipped.
                                    If TypeName(objitm) = "ToolStripButton" Then
                                        ' This is a late-bound comparison of Tag with a string. An
                                        ' item whose Tag is Nothing compares unequal and takes the
                                        ' Else branch.
                                        If objitm.tag = "PrintFile" Then
                                            ' The printer name from the main form's page setup
                                            ' dialog is appended in parentheses. For example,
                                            ' resource text "Print" and printer "Office" give
                                            ' "Print(Office)", with no space unless the resource
                                            ' string ends in one.
                                            objitm.ToolTipText = ResrcF.GetString(objitm.Tag) & "(" & frmMain.dlgPageSetup.PageSettings.PrinterSettings.PrinterName & ")" 'отримуємо ім'я принтера
                                        Else
                                            objitm.ToolTipText = ResrcF.GetString(objitm.Tag)
                                        End If

                                    End If
                                Next
                            End If
                        Next
                    ' This handles a tool strip placed directly on the form. Only button tooltips
                    ' change here, and item Text is left as it is.
                    Case "ToolStrip" 'задаємо назви елементам що є в інструментальній панелі
                        toost = control
                        If TypeName(toost) = "ToolStrip" Then
                            For Each objitm In toost.Items
                                If TypeName(objitm) = "ToolStripButton" Then
                                    objitm.ToolTipText = ResrcF.GetString(objitm.Tag)
                                End If
                            Next
                        End If
                    Case "TabControl"
                        If control.HasChildren Then
                            ' The children of a TabControl are its TabPages, so each page's tab
                            ' caption comes from the page's Tag.
                            For Each control2 In control.Controls 'цикл перебору всіх елементів що знаходяться в TabPage
                                control2.Text = ResrcF.GetString(control2.Tag)

                                If control2.HasChildren = True Then
                                    For Each control3 In control2.Controls
                                        ' Only buttons and group boxes directly on a page are
                                        ' translated, so a label on the page outside any group box
                                        ' keeps its designer text.
                                        Select Case TypeName(control3)

                                            Case "Button" 'задаємо назви для кнопок
                                                control3.Text = ResrcF.GetString(control3.Tag)

                                            Case "GroupBox" 'задаємо назви для групувальних елементів
                                                control3.Text = ResrcF.GetString(control3.Tag)

                                                If control3.HasChildren = True Then
                                                    ' Inside a group box on a tab page only labels and
                                                    ' buttons are handled, unlike the top-level group
                                                    ' box, which also covers radio buttons and check
                                                    ' boxes.
                                                    For Each control4 In control3.Controls
                                                        Select Case TypeName(control4)
                                                            Case "Label" 'задаємо назви для підпису
                                                                control4.Text = ResrcF.GetString(control4.Tag)

                                                            Case "Button" 'задаємо назви для кнопок
                                                                control4.Text = ResrcF.GetString(control4.Tag)
                                                                ' This mirrors the top-level rule, where the text is
                                                                ' set and then blanked so the button shows no
                                                                ' caption.
                                                                If control4.Name = "btnOpen" Then 'кнопка відкриття залишається без тексту
                                                                    control4.Text = ""
                                                                End If
                                                        End Select
                                                    Next
                                                End If
                                        End Select
                                    Next
                                End If
                            Next
                        End If
                End Select
            Next
        Catch ex As Exception
            ' Every visited control must carry a Tag. Any exception stops the walk where it
            ' occurred, controls already handled keep their new text, and the message is shown in
            ' an error box.
            MessageBox.Show(ex.Message, "CalleRio", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
