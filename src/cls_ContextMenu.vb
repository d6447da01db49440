' Keeps the column visibility of two data grids, dgv_WSH on frm_Main and dgv_Search on frm_Search,
' in step with their context menus and with string values in the current user's registry. Each
' grid has seven switchable entries, and flag i in its array, menu item i and grid column i + 1
' belong together, so column 0 is never touched. A menu click toggles all three at once,
' prc_Get_Registry_Column_Status loads them from the registry, and prc_Set_Visible_Each writes the
' flags back through the shared frm_Main.regkey. prc_Create_Visible_Key seeds the values on first
' run by calling prc_Set_Visible_All, which must happen while that key is still open for writing.
' Text comparison mode makes both the "True" checks and the item-name matches ignore letter case.
Option Compare Text

Imports Microsoft.Win32


''' <summary>
''' Forms are reached through their default instances (frm_Main, frm_Search), not through members
''' this object inherits, so the menus and grids changed here are the ones those default instances
''' show.
''' </summary>
Public Class cls_ContextMenu
    Inherits frm_Main

    ''' <summary>
    ''' Visibility flag per switchable column of dgv_WSH: index i maps to menu item i and grid
    ''' column i + 1. There are seven entries (0 to 6), and all are False until loaded from the
    ''' registry or toggled.
    ''' </summary>
    Private aryColumnStatus_WSH(6) As Boolean
    ''' <summary>
    ''' Same layout as aryColumnStatus_WSH, but for dgv_Search and frm_Search's menu; the two arrays
    ''' are independent.
    ''' </summary>
    Private aryColumnStatus_Search(6) As Boolean

    ''' <summary>
    ''' Opens the main form's column menu, whose items 0 to 6 line up with aryColumnStatus_WSH;
    ''' Show(x, y) takes the point as screen coordinates.
    ''' </summary>
    Sub prc_Display_ContextMenu_WSH(posX As Integer, posY As Integer)
        frm_Main.ContextMenuStrip1.Show(posX, posY)
    End Sub

    ''' <summary>
    ''' Same as the WSH version, but opens frm_Search's menu.
    ''' </summary>
    Sub prc_Display_ContextMenu_Search(posX As Integer, posY As Integer)
        frm_Search.ContextMenuStrip1.Show(posX, posY)
    End Sub

    ''' <summary>
    ''' Toggles one dgv_WSH column from the name of the clicked menu item. The flag is inverted
    ''' first, and its new value drives both the check image and the column's Visible property.
    ''' Example: "Item_3" gives tmpNo 3, so if flag 3 is True it becomes False, item 3 shows
    ''' CheckBox_OFF and column 4 is hidden.
    ''' </summary>
    Sub prc_Clicked_ContextMenu_WSH(itemName As String)

        Dim tmpNo As Integer

        ' Matching ignores case under Option Compare Text. A name outside Item_0 to Item_6 leaves
        ' tmpNo at its default of 0, so the first entry is the one toggled.
        Select Case itemName
            Case "Item_0"
                tmpNo = 0
            Case "Item_1"
                tmpNo = 1
            Case "Item_2"
                tmpNo = 2
            Case "Item_3"
                tmpNo = 3
            Case "Item_4"
                tmpNo = 4
            Case "Item_5"
                tmpNo = 5
            Case "Item_6"
                tmpNo = 6
        End Select

        ' Flags start False, so before the registry load a first click takes the Else branch and
        ' shows the column, whatever the grid displayed at that moment.
        If aryColumnStatus_WSH(tmpNo) Then
            aryColumnStatus_WSH(tmpNo) = False
            frm_Main.ContextMenuStrip1.Items(tmpNo).Image = My.Resources.CheckBox_OFF
            ' The + 1 offset skips grid column 0, which this class never changes.
            frm_Main.dgv_WSH.Columns(tmpNo + 1).Visible = False

        Else
            aryColumnStatus_WSH(tmpNo) = True
            frm_Main.ContextMenuStrip1.Items(tmpNo).Image = My.Resources.CheckBox_ON
            frm_Main.dgv_WSH.Columns(tmpNo + 1).Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Same toggle as prc_Clicked_ContextMenu_WSH, applied to frm_Search's menu, dgv_Search and
    ''' aryColumnStatus_Search, so hiding a column on one grid leaves the other grid untouched.
    ''' </summary>
    Sub prc_Clicked_ContextMenu_Search(itemName As String)

        Dim tmpNo As Integer

        ' Unmatched names fall through to index 0 here as well.
        Select Case itemName
            Case "Item_0"
                tmpNo = 0
            Case "Item_1"
                tmpNo = 1
            Case "Item_2"
                tmpNo = 2
            Case "Item_3"
                tmpNo = 3
            Case "Item_4"
                tmpNo = 4
            Case "Item_5"
                tmpNo = 5
            Case "Item_6"
                tmpNo = 6
        End Select

        If aryColumnStatus_Search(tmpNo) Then
            aryColumnStatus_Search(tmpNo) = False
            frm_Search.ContextMenuStrip1.Items(tmpNo).Image = My.Resources.CheckBox_OFF
            frm_Search.dgv_Search.Columns(tmpNo + 1).Visible = False

        Else
            aryColumnStatus_Search(tmpNo) = True
            frm_Search.ContextMenuStrip1.Items(tmpNo).Image = My.Resources.CheckBox_ON
            frm_Search.dgv_Search.Columns(tmpNo + 1).Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Seeds the registry on first run. The subkey at frm_Main.regSubKeyValue must already exist,
    ''' because OpenSubKey returns Nothing for a missing key and the next line would then fail. Only
    ''' when the Save_Column_Status value is absent does it write that value plus all fourteen
    ''' visibility values; an existing value, whatever it holds, leaves everything as it is.
    ''' </summary>
    Sub prc_Create_Visible_Key()

        ' Opened writable because every SetValue call that follows, including those inside
        ' prc_Set_Visible_All, goes through this shared key.
        frm_Main.regkey = Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, True)

        If frm_Main.regkey.GetValue("Save_Column_Status") Is Nothing Then

            ' Values are stored as strings and later read back by comparing them against "True".
            frm_Main.regkey.SetValue("Save_Column_Status", "False")

            frm_Settings.chk_Save_Column_Status.Checked = True

            ' Must run before the Close below, since prc_Set_Visible_All writes through
            ' frm_Main.regkey without opening it. It only writes registry values; flags, menus and
            ' grids change only when prc_Get_Registry_Column_Status reads them.
            prc_Set_Visible_All()
        End If

        frm_Main.regkey.Close()

    End Sub

    ''' <summary>
    ''' Applies the saved state to both grids. Each value is compared to "True" ignoring case, and
    ''' anything else, including a missing value (GetValue returns Nothing), takes the Else branch
    ''' and hides the column. Example: if dgv_Search_Visible_URL is absent, flag 5 of
    ''' aryColumnStatus_Search becomes False, item 5 gets CheckBox_OFF and dgv_Search column 6 is
    ''' hidden.
    ''' </summary>
    Sub prc_Get_Registry_Column_Status()

        ' Read-only access is enough here. Any later write through frm_Main.regkey needs a fresh
        ' writable open, because this handle is read-only and is closed at the end.
        frm_Main.regkey = Registry.CurrentUser.OpenSubKey(frm_Main.regSubKeyValue, False)

        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("Save_Column_Status") = "True" Then

            ' Mirrors the save setting into frm_Settings, setting both its flag and its checkbox.
            frm_Settings.is_Save_Column_Status = True
            frm_Settings.chk_Save_Column_Status.Checked = True

        Else

            frm_Settings.is_Save_Column_Status = False
            frm_Settings.chk_Save_Column_Status.Checked = False

        End If
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_InstalledOn") = "True" Then

            ' Registry name suffixes map to flag indices as InstalledOn 0, SBID 1, Severity 2,
            ' Title 3, Description 4, URL 5 and Size 6, each paired with grid column index + 1;
            ' the dgv_Search values below use the same mapping.
            aryColumnStatus_WSH(0) = True
            frm_Main.dgv_WSH.Columns(1).Visible = True

            frm_Main.ContextMenuStrip1.Items(0).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(0) = False
            frm_Main.dgv_WSH.Columns(1).Visible = False

            frm_Main.ContextMenuStrip1.Items(0).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_SBID") = "True" Then

            aryColumnStatus_WSH(1) = True
            frm_Main.dgv_WSH.Columns(2).Visible = True

            frm_Main.ContextMenuStrip1.Items(1).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(1) = False
            frm_Main.dgv_WSH.Columns(2).Visible = False

            frm_Main.ContextMenuStrip1.Items(1).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_Severity") = "True" Then

            aryColumnStatus_WSH(2) = True
            frm_Main.dgv_WSH.Columns(3).Visible = True

            frm_Main.ContextMenuStrip1.Items(2).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(2) = False
            frm_Main.dgv_WSH.Columns(3).Visible = False

            frm_Main.ContextMenuStrip1.Items(2).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_Title") = "True" Then

            aryColumnStatus_WSH(3) = True
            frm_Main.dgv_WSH.Columns(4).Visible = True

            frm_Main.ContextMenuStrip1.Items(3).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(3) = False
            frm_Main.dgv_WSH.Columns(4).Visible = False

            frm_Main.ContextMenuStrip1.Items(3).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_Description") = "True" Then

            aryColumnStatus_WSH(4) = True
            frm_Main.dgv_WSH.Columns(5).Visible = True

            frm_Main.ContextMenuStrip1.Items(4).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(4) = False
            frm_Main.dgv_WSH.Columns(5).Visible = False

            frm_Main.ContextMenuStrip1.Items(4).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_URL") = "True" Then

            aryColumnStatus_WSH(5) = True
            frm_Main.dgv_WSH.Columns(6).Visible = True

            frm_Main.ContextMenuStrip1.Items(5).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(5) = False
            frm_Main.dgv_WSH.Columns(6).Visible = False

            frm_Main.ContextMenuStrip1.Items(5).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_WSH_Visible_Size") = "True" Then

            aryColumnStatus_WSH(6) = True
            frm_Main.dgv_WSH.Columns(7).Visible = True

            frm_Main.ContextMenuStrip1.Items(6).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_WSH(6) = False
            frm_Main.dgv_WSH.Columns(7).Visible = False

            frm_Main.ContextMenuStrip1.Items(6).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------


        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_InstalledOn") = "True" Then

            ' The Search values live under the same subkey as the WSH ones.
            aryColumnStatus_Search(0) = True
            frm_Search.dgv_Search.Columns(1).Visible = True

            frm_Search.ContextMenuStrip1.Items(0).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(0) = False
            frm_Search.dgv_Search.Columns(1).Visible = False

            frm_Search.ContextMenuStrip1.Items(0).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_SBID") = "True" Then

            aryColumnStatus_Search(1) = True
            frm_Search.dgv_Search.Columns(2).Visible = True

            frm_Search.ContextMenuStrip1.Items(1).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(1) = False
            frm_Search.dgv_Search.Columns(2).Visible = False

            frm_Search.ContextMenuStrip1.Items(1).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_Severity") = "True" Then

            aryColumnStatus_Search(2) = True
            frm_Search.dgv_Search.Columns(3).Visible = True

            frm_Search.ContextMenuStrip1.Items(2).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(2) = False
            frm_Search.dgv_Search.Columns(3).Visible = False

            frm_Search.ContextMenuStrip1.Items(2).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_Title") = "True" Then

            aryColumnStatus_Search(3) = True
            frm_Search.dgv_Search.Columns(4).Visible = True

            frm_Search.ContextMenuStrip1.Items(3).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(3) = False
            frm_Search.dgv_Search.Columns(4).Visible = False

            frm_Search.ContextMenuStrip1.Items(3).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_Description") = "True" Then

            aryColumnStatus_Search(4) = True
            frm_Search.dgv_Search.Columns(5).Visible = True

            frm_Search.ContextMenuStrip1.Items(4).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(4) = False
            frm_Search.dgv_Search.Columns(5).Visible = False

            frm_Search.ContextMenuStrip1.Items(4).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_URL") = "True" Then

            aryColumnStatus_Search(5) = True
            frm_Search.dgv_Search.Columns(6).Visible = True

            frm_Search.ContextMenuStrip1.Items(5).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(5) = False
            frm_Search.dgv_Search.Columns(6).Visible = False

            frm_Search.ContextMenuStrip1.Items(5).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
        If frm_Main.regkey.GetValue("dgv_Search_Visible_Size") = "True" Then

            aryColumnStatus_Search(6) = True
            frm_Search.dgv_Search.Columns(7).Visible = True

            frm_Search.ContextMenuStrip1.Items(6).Image = My.Resources.CheckBox_ON

        Else

            aryColumnStatus_Search(6) = False
            frm_Search.dgv_Search.Columns(7).Visible = False

            frm_Search.ContextMenuStrip1.Items(6).Image = My.Resources.CheckBox_OFF
        End If
        '-------------------------------------------------------------------------------

        frm_Main.regkey.Close()

    End Sub


    ''' <summary>
    ''' Writes both flag arrays to the registry as "True" or "False" strings, one value per column,
    ''' under the names prc_Get_Registry_Column_Status reads. It neither opens nor closes a key, so
    ''' frm_Main.regkey must already be open with write access. Because the other methods here close
    ''' that key after use, the caller has to reopen it first.
    ''' </summary>
    Sub prc_Set_Visible_Each()

        If aryColumnStatus_WSH(0) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_InstalledOn", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_InstalledOn", "False")

        End If

        If aryColumnStatus_WSH(1) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_SBID", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_SBID", "False")

        End If

        If aryColumnStatus_WSH(2) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Severity", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Severity", "False")

        End If

        If aryColumnStatus_WSH(3) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Title", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Title", "False")

        End If

        If aryColumnStatus_WSH(4) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Description", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Description", "False")

        End If

        If aryColumnStatus_WSH(5) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_URL", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_URL", "False")

        End If

        If aryColumnStatus_WSH(6) Then

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Size", "True")

        Else

            frm_Main.regkey.SetValue("dgv_WSH_Visible_Size", "False")
        End If

        '  ----
        If aryColumnStatus_Search(0) Then

            ' Search flags go under the same key, using dgv_Search_ names.
            frm_Main.regkey.SetValue("dgv_Search_Visible_InstalledOn", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_InstalledOn", "False")

        End If

        If aryColumnStatus_Search(1) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_SBID", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_SBID", "False")

        End If

        If aryColumnStatus_Search(2) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_Severity", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_Severity", "False")

        End If

        If aryColumnStatus_Search(3) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_Title", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_Title", "False")

        End If

        If aryColumnStatus_Search(4) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_Description", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_Description", "False")

        End If

        If aryColumnStatus_Search(5) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_URL", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_URL", "False")

        End If

        If aryColumnStatus_Search(6) Then

            frm_Main.regkey.SetValue("dgv_Search_Visible_Size", "True")

        Else

            frm_Main.regkey.SetValue("dgv_Search_Visible_Size", "False")
        End If

    End Sub

    ''' <summary>
    ''' Marks all fourteen columns visible in the registry only; the arrays, menus and grids stay as
    ''' they are. Like prc_Set_Visible_Each, it needs frm_Main.regkey open for writing, which
    ''' prc_Create_Visible_Key provides.
    ''' </summary>
    Sub prc_Set_Visible_All()

        frm_Main.regkey.SetValue("dgv_WSH_Visible_InstalledOn", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_SBID", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_Severity", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_Title", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_Description", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_URL", "True")
        frm_Main.regkey.SetValue("dgv_WSH_Visible_Size", "True")

        frm_Main.regkey.SetValue("dgv_Search_Visible_InstalledOn", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_SBID", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_Severity", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_Title", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_Description", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_URL", "True")
        frm_Main.regkey.SetValue("dgv_Search_Visible_Size", "True")

    End Sub
End Class
