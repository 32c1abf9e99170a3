' Builds the static library tree shown in frmSfbToolsWindow's project tree view for the current
' project name. Show first creates every leaf node with an image index but no text. It nests the
' leaves under library group nodes, those under a single libraries node, and that under one root
' node, then adds the root to the tree view. Each node then gets a Tag, either a literal number or
' a frmSfbToolsWindow.SelectedTreeNode value. A final pass over the whole tree view replaces each
' node's text with the string resource whose key is that Tag written as a whole number.
' ProjectName must be set to a non-empty value before Show, otherwise Show adds nothing.
Imports System.Windows.Forms




''' <summary>
''' Holds only the project name; the tree nodes are local to Show, so the class keeps no reference
''' to them after Show returns.
''' </summary>
Public Class clsProjectPanelView
    ''' <summary>
    ''' Public, so it can be set directly as well as through ProjectName; Show reads it only for the
    ''' empty check and for the root node's first text.
    ''' </summary>
    Public strProjectName As String

    ''' <summary>
    ''' There is no getter, so callers that need the value read strProjectName itself.
    ''' </summary>
    Public WriteOnly Property ProjectName() As String
        Set(ByVal Value As String)
            strProjectName = Value
        End Set
    End Property


    ''' <summary>
    ''' Each call adds another root node without clearing the tree view, and the labelling loop
    ''' walks every root in the view, so roots added by earlier calls are relabelled as well.
    ''' </summary>
    Public Sub Show()
        Try

            ' A Nothing name also exits here, because VB string comparison treats Nothing as equal
            ' to the empty string.
            If strProjectName = "" Then Exit Sub
            ' Leaf nodes start with empty text because their labels come from resources later; the
            ' two numbers are the image index and the selected image index into the tree view's
            ' image list, kept equal so the icon doesn't change when a node is selected.
            Dim tnNodes_l1_dev_IMM_AND As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_IMM_ANDN As New TreeNode("", 2, 2)
            Dim tnNodes_l1_dev_ST_PULSE_1s As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_ST_PULSE_NEG_1s As New TreeNode("", 2, 2)
            Dim tnNodes_l1_dev_IMM_STATE_CHANGE_COIL As New TreeNode("", 3, 3)
            Dim tnNodes_l1_dev_IMM_LEVEL_CHANGE_COIL As New TreeNode("", 4, 4)
            Dim tnNodes_l1_dev_IMM_BISTABLE_SET_RESET_COIL As New TreeNode("", 5, 5)
            Dim tnNodes_l1_dev_ST_PULSE_COIL_1s As New TreeNode("", 3, 3)
            Dim tnNodes_l1_dev_ST_PULSE_NEG_COIL_1s As New TreeNode("", 4, 4)
            Dim tnNodes_l1_dev_ST_BISTABLE_SET_RESET_COIL As New TreeNode("", 5, 5)
            Dim tnNodes_l1_dev_TMR2_DELAY_ON_S As New TreeNode("", 3, 3)
            Dim tnNodes_l1_dev_TMR2_RETENTIVE_TIMER As New TreeNode("", 4, 4)
            Dim tnNodes_l1_dev_TMR2_DELAY_OFF_S As New TreeNode("", 5, 5)
            ' From here on most leaves use image index 7; only the CONTACT leaves below use
            ' indices 1 and 2.
            Dim tnNodes_l1_dev_TIMER_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_4 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_5 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_6 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_7 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_8 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_9 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_10 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_11 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_12 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_13 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_14 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMER_15 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_4 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_5 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_COUNTER_6 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMESWITCH_WEEKLY As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMESWITCH_MONTHLY As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_TIMESWITCH_YEARLY As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_HOUR_METER As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM7_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM7_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM2_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM2_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM2_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM2_4 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM2_5 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_4 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_5 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_6 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_SPECIAL_7 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM3_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM3_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM3_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM3_4 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM4_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM5_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM5_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM5_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM6_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM6_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM8_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM8_2 As New TreeNode("", 7, 7)
            ' Contacts alternate image indices, with 1 for odd-numbered and 2 for even-numbered
            ' contacts.
            Dim tnNodes_l1_dev_CONTACT_1 As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_CONTACT_2 As New TreeNode("", 2, 2)
            Dim tnNodes_l1_dev_CONTACT_3 As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_CONTACT_4 As New TreeNode("", 2, 2)
            Dim tnNodes_l1_dev_CONTACT_5 As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_CONTACT_6 As New TreeNode("", 2, 2)
            Dim tnNodes_l1_dev_CONTACT_7 As New TreeNode("", 1, 1)
            Dim tnNodes_l1_dev_NAAM9_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM9_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM9_3 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM10_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM10_2 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM11_1 As New TreeNode("", 7, 7)
            Dim tnNodes_l1_dev_NAAM11_2 As New TreeNode("", 7, 7)


            ' This TreeNode constructor makes the array's nodes its children in array order, which
            ' is the order shown on screen: the IMM leaves first, then the ST leaves, then the
            ' seven contacts, which differs from the declaration order above.
            Dim tnNodes_l2_con_OPERATORS_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_IMM_AND, tnNodes_l1_dev_IMM_ANDN, tnNodes_l1_dev_IMM_STATE_CHANGE_COIL, tnNodes_l1_dev_IMM_LEVEL_CHANGE_COIL, tnNodes_l1_dev_IMM_BISTABLE_SET_RESET_COIL, _
                            tnNodes_l1_dev_ST_PULSE_1s, tnNodes_l1_dev_ST_PULSE_NEG_1s, tnNodes_l1_dev_ST_PULSE_COIL_1s, tnNodes_l1_dev_ST_PULSE_NEG_COIL_1s, tnNodes_l1_dev_ST_BISTABLE_SET_RESET_COIL, _
                            tnNodes_l1_dev_CONTACT_1, tnNodes_l1_dev_CONTACT_2, tnNodes_l1_dev_CONTACT_3, tnNodes_l1_dev_CONTACT_4, tnNodes_l1_dev_CONTACT_5, tnNodes_l1_dev_CONTACT_6, tnNodes_l1_dev_CONTACT_7})
            Dim tnNodes_l2_con_DELAY_TIMERS_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_TMR2_DELAY_ON_S, tnNodes_l1_dev_TMR2_RETENTIVE_TIMER, tnNodes_l1_dev_TMR2_DELAY_OFF_S})
            Dim tnNodes_l2_con_TIMERS_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_TIMER_1, tnNodes_l1_dev_TIMER_2, tnNodes_l1_dev_TIMER_3, tnNodes_l1_dev_TIMER_4, tnNodes_l1_dev_TIMER_5, _
                            tnNodes_l1_dev_TIMER_6, tnNodes_l1_dev_TIMER_7, tnNodes_l1_dev_TIMER_8, tnNodes_l1_dev_TIMER_9, tnNodes_l1_dev_TIMER_10, _
                            tnNodes_l1_dev_TIMER_11, tnNodes_l1_dev_TIMER_12, tnNodes_l1_dev_TIMER_13, tnNodes_l1_dev_TIMER_14, tnNodes_l1_dev_TIMER_15})
            Dim tnNodes_l2_con_COUNTERS_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_COUNTER_1, tnNodes_l1_dev_COUNTER_2, tnNodes_l1_dev_COUNTER_3, tnNodes_l1_dev_COUNTER_4, tnNodes_l1_dev_COUNTER_5, tnNodes_l1_dev_COUNTER_6})
            Dim tnNodes_l2_con_TIMESWITCHES_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_TIMESWITCH_WEEKLY, tnNodes_l1_dev_TIMESWITCH_MONTHLY, tnNodes_l1_dev_TIMESWITCH_YEARLY})
            Dim tnNodes_l2_con_OUTPUTS_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_HOUR_METER})
            Dim tnNodes_l2_con_NAAM7_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM7_1, tnNodes_l1_dev_NAAM7_2})
            Dim tnNodes_l2_con_NAAM2_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM2_1, tnNodes_l1_dev_NAAM2_2, tnNodes_l1_dev_NAAM2_3, tnNodes_l1_dev_NAAM2_4, tnNodes_l1_dev_NAAM2_5})
            Dim tnNodes_l2_con_SPECIAL_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_SPECIAL_1, tnNodes_l1_dev_SPECIAL_2, tnNodes_l1_dev_SPECIAL_3, tnNodes_l1_dev_SPECIAL_4, tnNodes_l1_dev_SPECIAL_5, tnNodes_l1_dev_SPECIAL_6, tnNodes_l1_dev_SPECIAL_7})
            Dim tnNodes_l2_con_NAAM3_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM3_1, tnNodes_l1_dev_NAAM3_2, tnNodes_l1_dev_NAAM3_3, tnNodes_l1_dev_NAAM3_4})
            Dim tnNodes_l2_con_NAAM4_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM4_1})
            Dim tnNodes_l2_con_NAAM5_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM5_1, tnNodes_l1_dev_NAAM5_2, tnNodes_l1_dev_NAAM5_3})
            Dim tnNodes_l2_con_NAAM6_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM6_1, tnNodes_l1_dev_NAAM6_2})
            Dim tnNodes_l2_con_NAAM8_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM8_1, tnNodes_l1_dev_NAAM8_2})
            Dim tnNodes_l2_con_NAAM9_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM9_1, tnNodes_l1_dev_NAAM9_2, tnNodes_l1_dev_NAAM9_3})
            Dim tnNodes_l2_con_NAAM10_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM10_1, tnNodes_l1_dev_NAAM10_2})
            Dim tnNodes_l2_con_NAAM11_LIB As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l1_dev_NAAM11_1, tnNodes_l1_dev_NAAM11_2})
            ' Groups appear in this array's order, not in the order of their Tag numbers; for
            ' example NAAM9 sits between NAAM2 and SPECIAL.
            Dim tnNodes_l3_con_sfb_libraries As New TreeNode("", 0, 0, New TreeNode() {tnNodes_l2_con_OPERATORS_LIB, tnNodes_l2_con_DELAY_TIMERS_LIB, tnNodes_l2_con_TIMERS_LIB, tnNodes_l2_con_COUNTERS_LIB, _
                            tnNodes_l2_con_TIMESWITCHES_LIB, tnNodes_l2_con_OUTPUTS_LIB, tnNodes_l2_con_NAAM7_LIB, tnNodes_l2_con_NAAM2_LIB, tnNodes_l2_con_NAAM9_LIB, _
                            tnNodes_l2_con_SPECIAL_LIB, tnNodes_l2_con_NAAM3_LIB, tnNodes_l2_con_NAAM4_LIB, tnNodes_l2_con_NAAM8_LIB, tnNodes_l2_con_NAAM5_LIB, _
                            tnNodes_l2_con_NAAM6_LIB, tnNodes_l2_con_NAAM10_LIB, tnNodes_l2_con_NAAM11_LIB})

            ' The root's text starts as the project name, but the labelling loop below overwrites
            ' it with the resource keyed by the root's Tag.
            Dim tnNodes1 As New TreeNode(strProjectName, 0, 0, New TreeNode() {tnNodes_l3_con_sfb_libraries})

            Dim sfont As New Font("Arial", 8.25, FontStyle.Bold)

            ' Only the root gets this bold font; the other nodes keep the tree view's own font.
            tnNodes1.NodeFont() = sfont

            ' The nodes are attached before any Tag is set. This works only because the Tags are
            ' read solely by the labelling loop, which must stay after every Tag assignment below.
            frmSfbToolsWindow.treSfbProjectTreeView.Nodes.AddRange(New TreeNode() {tnNodes1})

            '
            'Fill Tags
            '
            tnNodes1.Tag = 304
            ' Tags double as resource keys, so a Tag of 305 is looked up as the string "305" in
            ' the loop at the end.
            tnNodes_l3_con_sfb_libraries.Tag = 305
            tnNodes_l2_con_OPERATORS_LIB.Tag = 306
            tnNodes_l2_con_TIMERS_LIB.Tag = 307
            tnNodes_l2_con_COUNTERS_LIB.Tag = 308
            tnNodes_l2_con_TIMESWITCHES_LIB.Tag = 309
            tnNodes_l2_con_OUTPUTS_LIB.Tag = 310
            tnNodes_l2_con_SPECIAL_LIB.Tag = 311
            tnNodes_l2_con_NAAM3_LIB.Tag = 313
            tnNodes_l2_con_NAAM4_LIB.Tag = 314
            tnNodes_l2_con_NAAM5_LIB.Tag = 315
            tnNodes_l2_con_NAAM6_LIB.Tag = 316
            tnNodes_l2_con_NAAM7_LIB.Tag = 317
            ' Assignment order here has no effect, since each node keeps the Tag it is given;
            ' NAAM2 gets 312 even though it is set after NAAM7's 317.
            tnNodes_l2_con_NAAM2_LIB.Tag = 312
            tnNodes_l2_con_DELAY_TIMERS_LIB.Tag = 318
            tnNodes_l2_con_NAAM8_LIB.Tag = 319
            tnNodes_l2_con_NAAM9_LIB.Tag = 320
            ' Remove detaches this group and its three leaves from the libraries node. The group
            ' is therefore not displayed, and the labelling loop, which only reaches nodes inside
            ' the tree view, never gives it or its leaves text.
            tnNodes_l2_con_NAAM9_LIB.Remove()
            tnNodes_l2_con_NAAM10_LIB.Tag = 321
            tnNodes_l2_con_NAAM11_LIB.Tag = 322
            tnNodes_l1_dev_IMM_AND.Tag = 331
            tnNodes_l1_dev_IMM_ANDN.Tag = 332
            ' Some leaves take their Tag from frmSfbToolsWindow.SelectedTreeNode instead of a
            ' literal, and the labelling loop reads them through the same conversion chain as the
            ' numbers.
            tnNodes_l1_dev_ST_PULSE_1s.Tag = frmSfbToolsWindow.SelectedTreeNode.IMM_NO_CONTACT
            tnNodes_l1_dev_ST_PULSE_NEG_1s.Tag = frmSfbToolsWindow.SelectedTreeNode.IMM_NC_CONTACT
            tnNodes_l1_dev_IMM_STATE_CHANGE_COIL.Tag = 333
            tnNodes_l1_dev_IMM_LEVEL_CHANGE_COIL.Tag = 334
            tnNodes_l1_dev_IMM_BISTABLE_SET_RESET_COIL.Tag = 335
            tnNodes_l1_dev_ST_PULSE_COIL_1s.Tag = frmSfbToolsWindow.SelectedTreeNode.IMM_STATE_CHANGE_COIL
            tnNodes_l1_dev_ST_PULSE_NEG_COIL_1s.Tag = frmSfbToolsWindow.SelectedTreeNode.IMM_LEVEL_CHANGE_COIL
            tnNodes_l1_dev_ST_BISTABLE_SET_RESET_COIL.Tag = frmSfbToolsWindow.SelectedTreeNode.IMM_BISTABLE_SET_RESET_COIL
            tnNodes_l1_dev_TMR2_DELAY_ON_S.Tag = 337
            tnNodes_l1_dev_TMR2_RETENTIVE_TIMER.Tag = 338
            tnNodes_l1_dev_TMR2_DELAY_OFF_S.Tag = 339
            'TIMERS
            tnNodes_l1_dev_TIMER_1.Tag = 341
            tnNodes_l1_dev_TIMER_2.Tag = 342
            ' The TIMER Tags skip 343, 347 and 349, so the resource keys for these leaves must
            ' match these exact numbers rather than a running count.
            tnNodes_l1_dev_TIMER_3.Tag = 344
            tnNodes_l1_dev_TIMER_4.Tag = 345
            tnNodes_l1_dev_TIMER_5.Tag = 346
            tnNodes_l1_dev_TIMER_6.Tag = 348
            tnNodes_l1_dev_TIMER_8.Tag = 350
            tnNodes_l1_dev_TIMER_7.Tag = 351
            tnNodes_l1_dev_TIMER_9.Tag = 352
            tnNodes_l1_dev_TIMER_10.Tag = 353
            tnNodes_l1_dev_TIMER_11.Tag = 354
            tnNodes_l1_dev_TIMER_12.Tag = 355
            tnNodes_l1_dev_TIMER_13.Tag = 356
            tnNodes_l1_dev_TIMER_14.Tag = 357
            tnNodes_l1_dev_TIMER_15.Tag = 358
            'COUNTERS
            tnNodes_l1_dev_COUNTER_1.Tag = 371
            tnNodes_l1_dev_COUNTER_2.Tag = 372
            tnNodes_l1_dev_COUNTER_3.Tag = 373
            tnNodes_l1_dev_COUNTER_4.Tag = 374
            tnNodes_l1_dev_COUNTER_5.Tag = 375
            tnNodes_l1_dev_COUNTER_6.Tag = 376
            'TIMESWITCHES
            tnNodes_l1_dev_TIMESWITCH_WEEKLY.Tag = frmSfbToolsWindow.SelectedTreeNode.TIMESWITCH_WEEKLY
            tnNodes_l1_dev_TIMESWITCH_MONTHLY.Tag = frmSfbToolsWindow.SelectedTreeNode.TIMESWITCH_MONTHLY
            tnNodes_l1_dev_TIMESWITCH_YEARLY.Tag = frmSfbToolsWindow.SelectedTreeNode.TIMESWITCH_YEARLY
            'OUTPUTS
            tnNodes_l1_dev_HOUR_METER.Tag = frmSfbToolsWindow.SelectedTreeNode.HOUR_METER
            tnNodes_l1_dev_SPECIAL_1.Tag = 380
            tnNodes_l1_dev_SPECIAL_2.Tag = 381
            tnNodes_l1_dev_SPECIAL_3.Tag = 382
            tnNodes_l1_dev_SPECIAL_4.Tag = 383
            tnNodes_l1_dev_SPECIAL_6.Tag = 384
            tnNodes_l1_dev_SPECIAL_7.Tag = 385
            tnNodes_l1_dev_NAAM3_1.Tag = 386
            tnNodes_l1_dev_NAAM3_2.Tag = 387
            tnNodes_l1_dev_NAAM3_3.Tag = 388
            tnNodes_l1_dev_NAAM3_4.Tag = 389
            tnNodes_l1_dev_NAAM5_1.Tag = 390
            tnNodes_l1_dev_NAAM4_1.Tag = 391
            tnNodes_l1_dev_NAAM6_1.Tag = 392
            ' NAAM6_2 is tagged 421, apart from its neighbours, so its label comes from resource
            ' key "421".
            tnNodes_l1_dev_NAAM6_2.Tag = 421
            tnNodes_l1_dev_NAAM7_1.Tag = 393
            tnNodes_l1_dev_NAAM7_2.Tag = 394
            tnNodes_l1_dev_NAAM8_1.Tag = 397
            tnNodes_l1_dev_NAAM8_2.Tag = 398
            tnNodes_l1_dev_CONTACT_1.Tag = 399
            tnNodes_l1_dev_CONTACT_2.Tag = 400
            tnNodes_l1_dev_CONTACT_3.Tag = 401
            tnNodes_l1_dev_CONTACT_4.Tag = 402
            tnNodes_l1_dev_CONTACT_5.Tag = 403
            tnNodes_l1_dev_CONTACT_6.Tag = 404
            tnNodes_l1_dev_CONTACT_7.Tag = 405
            ' SPECIAL_5 is tagged 406, after the contacts, rather than between SPECIAL_4's 383 and
            ' SPECIAL_6's 384.
            tnNodes_l1_dev_SPECIAL_5.Tag = 406
            tnNodes_l1_dev_NAAM9_1.Tag = 407
            tnNodes_l1_dev_NAAM9_2.Tag = 408
            tnNodes_l1_dev_NAAM9_3.Tag = 409
            tnNodes_l1_dev_NAAM10_1.Tag = 410
            tnNodes_l1_dev_NAAM10_2.Tag = 411
            tnNodes_l1_dev_NAAM2_1.Tag = 412
            tnNodes_l1_dev_NAAM2_2.Tag = 413
            tnNodes_l1_dev_NAAM2_3.Tag = 414
            tnNodes_l1_dev_NAAM2_4.Tag = 415
            tnNodes_l1_dev_NAAM2_5.Tag = 416
            tnNodes_l1_dev_NAAM5_2.Tag = 417
            tnNodes_l1_dev_NAAM5_3.Tag = 418
            tnNodes_l1_dev_NAAM11_1.Tag = 419
            tnNodes_l1_dev_NAAM11_2.Tag = 420

            ' Labels are read from the Main.Strings resources in the assembly that holds frmMain;
            ' GetString uses the current UI culture, so the tree text follows the localized
            ' resources.
            Dim rm As New System.Resources.ResourceManager("Main.Strings", GetType(frmMain).Assembly)

            ' There is one loop variable per depth: root, libraries node, library group and leaf.
            ' The tree built above is exactly four levels deep, and any node deeper than four
            ' levels would be left unlabelled.
            Dim tnF As TreeNode
            Dim tnC As TreeNode
            Dim tnCC As TreeNode
            Dim tnCCC As TreeNode

            ' The loop walks the whole tree view, not only the root built above, so any other node
            ' already in it within four levels is relabelled from its own Tag too.
            For Each tnF In Main.frmSfbToolsWindow.treSfbProjectTreeView.Nodes
                For Each tnC In tnF.Nodes
                    For Each tnCC In tnC.Nodes
                        For Each tnCCC In tnCC.Nodes
                            ' For example, a Tag of 331 becomes 331.0 through Val, then 331
                            ' through CInt, then "331" through CStr, and that string is the
                            ' resource key.
                            tnCCC.Text = rm.GetString(CStr(CInt(Val(tnCCC.Tag))))
                        Next
                        ' Children are labelled before their parent, but each node's text depends
                        ' only on its own Tag, so this order doesn't change the result.
                        tnCC.Text = rm.GetString(CStr(CInt(Val(tnCC.Tag))))
                    Next
                    tnC.Text = rm.GetString(CStr(CInt(Val(tnC.Tag))))
                Next
                tnF.Text = rm.GetString(CStr(CInt(Val(tnF.Tag))))
            Next

        Catch ex As Exception
            ' Any exception is shown to the user and then swallowed; if it occurs after AddRange,
            ' the root stays in the tree view with some nodes still unlabelled.
            MessageBox.Show(ex.Message, "CalleRio", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
