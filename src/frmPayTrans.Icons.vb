' Sets up the look of the form's menu items, toolbar buttons and window. SetupIcons looks up each
' picture by a string key through TELTANORGlobal.GetTELTANORIcon, converts it to a bitmap for the
' strip items, and fills in their tooltip texts. A menu entry and the toolbar button for the same
' command share a key, so both show the same picture. The file also declares a delegate type that
' takes one string.
#Region "Imports"

Imports TELTANORSystem.TELTANORNetBase
#End Region

Partial Public Class frmPayTrans
    Inherits System.Windows.Forms.Form

#Region "SetupIcons"
    ''' <summary>
    ''' Must run after the designer has created every item named here, or the first assignment to a
    ''' missing one throws. It only assigns values, so calling it again reapplies the same images
    ''' and texts.
    ''' </summary>
    Private Sub SetupIcons()

        mnuSave.ToolTipText = "Save"
        ' ToBitmap is needed because strip items take an Image while the lookup returns an Icon.
        ' Each call builds a new Bitmap, so items sharing a key still get their own copies.
        mnuSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        mnuExit.ToolTipText = "Close [F12]"
        mnuExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        mnuShowOffset.ToolTipText = "Show Offset"
        mnuShowOffset.Image = TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap

        mnuFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap

        mnuNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap

        mnuPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap

        mnuLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        mnuChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap

        mnuInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap

        mnuAddAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        mnuDeleteAcct.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        mnuReverse.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap

        mnuQuickView.Image = TELTANORGlobal.GetTELTANORIcon("icoWRITE24").ToBitmap

        ' Toolbar tooltips put the keyboard shortcut in square brackets, for example Save [F9], so
        ' the key shows when the pointer rests on the button.
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbExit.ToolTipText = "Close [F12]"
        tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        tsbShowOffset.ToolTipText = "Show Offset [F8]"
        tsbShowOffset.Image = TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap

        tsbChange.ToolTipText = "Change [Ctrl+ F9]"
        tsbChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap

        tsbInspect.ToolTipText = "Inspect[Ctrl + F5]"
        tsbInspect.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap

        tsbFirst.ToolTipText = "First"
        tsbFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap

        tsbNext.ToolTipText = "Next"
        tsbNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap

        tsbPrevious.ToolTipText = "Previous"
        tsbPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap

        tsbLast.ToolTipText = "Last"
        tsbLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap

        tsbAddAccount.ToolTipText = "Add Account [Ctrl + Shift + F6]"
        tsbAddAccount.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsbDeleteAcct.ToolTipText = "Delete Account [Ctrl + F7]"
        tsbDeleteAcct.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbReverse.ToolTipText = "Reverse [Ctrl + F8]"
        tsbReverse.Image = TELTANORGlobal.GetTELTANORIcon("icoQSSBDE24").ToBitmap

        tsbNotes.ToolTipText = "Notes"
        ' Notes uses the same book icon as Show Offset, so only the tooltip tells these two
        ' buttons apart.
        tsbNotes.Image = TELTANORGlobal.GetTELTANORIcon("icoBOOK24").ToBitmap

        tsbQuickView.Image = TELTANORGlobal.GetTELTANORIcon("icoWRITE24").ToBitmap
        tsbQuickView.ToolTipText = "Quick View - [Ctrl + F11] "

        ' The delete key is shared by four items: the two account-delete entries and these two, so
        ' all of them show the same picture.
        tsmDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        tsbDelete.ToolTipText = "Delete [Ctrl+F4]"
        tsbDelete.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsbAttachments.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDER24").ToBitmap
        tsmAttachments.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDER24").ToBitmap
        ' The form's Icon property takes an Icon directly, so this result is assigned without the
        ' ToBitmap conversion.
        Icon = TELTANORGlobal.GetTELTANORIcon("icoPAYROLL24")

    End Sub
#End Region

#Region "Delegate methods"

    ''' <summary>
    ''' Fits any Sub that takes one String, so such a method can be held and called later through
    ''' this type.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(clipText As String)

#End Region

End Class
