Imports TELTANORSystem.ConstantsAndStructures

''' <summary>
''' This contract has no member besides ToString, so code holding only an IReportRequestParms
''' can read the request parameters solely through the returned text.
''' </summary>
Public Interface IReportRequestParms
    ''' <summary>
    ''' Visual Basic requires an explicit Implements clause, so the ToString every class
    ''' inherits from Object does not satisfy this member by itself. An implementer declares its
    ''' own ToString naming IReportRequestParms.ToString, and can mark it Overrides so the same
    ''' text appears through an Object reference.
    ''' </summary>
    Function ToString() As String
End Interface

''' <summary>
''' Nothing in this contract ties the events below to the Windows Forms Shown, FormClosing or
''' FormClosed events, so an implementer must raise DataFormShown, DataFormClosing and
''' DataFormClosed itself or subscribers never hear of them.
''' </summary>
Public Interface IDataForm
    '
    ' Summary:
    '     An event handler for events that fire when a DataForm is closed.
    '
    ' Parameters:
    '   sender:
    '     The DataForm that fired the event.
    '
    '   e:
    '     The empty EventArgs object passed to the event handler.
    Event DataFormClosed(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' Summary:
    '     An event handler for events that fire when a DataForm is closing.
    '
    ' Parameters:
    ' sender:
    '     The DataForm that fired the event.
    '
    ' e:
    '     The System.Windows.Forms.FormClosingEventArgs associated with the event.
    Event DataFormClosing(sender As Object, e As FormClosingEventArgs)
    '
    ' Summary:
    '     An event handler for events that fire when a DataForm is shown.
    '
    ' Parameters:
    '   sender:
    '     The DataForm that fired the event.
    '
    '   e:
    '     The empty EventArgs object passed to the event handler.
    Event DataFormShown(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' Summary:
    '     An event handler for events that fire when the object in the DataForm has changed.
    '
    ' Parameters:
    '   sender:
    '     The DataForm that fired the event.
    '
    '   e:
    '     The empty EventArgs object passed to the event handler.
    Event DataObjectChanged(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' Summary:
    '     An event handler for events that fire when the object in the DataForm has been
    '     modified.
    '
    ' Parameters:
    '   sender:
    '     The DataForm that fired the event.
    '
    '   e:
    '     The empty EventArgs object passed to the event handler.
    Event DataObjectDirty(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' Summary:
    '     An event handler for events that fire when the form mode changes.
    '
    ' Parameters:
    '   sender:
    '     The DataForm that fired the event.
    '
    '   e:
    '     The empty EventArgs object passed to the event handler.
    Event FormModeChanged(ByVal sender As Object, ByVal e As EventArgs)
    '
    ' Summary:
    '     Allows the caller of the form to know who the caller was, and passes no parameters
    '     to the form. In addition the call assume 'Modal' mode.
    '
    ' Parameters:
    '   caller:
    '     The object calling this method in the form.
    Overloads Sub ShowForm(ByVal caller As Object)
    '
    ' Summary:
    '     Allows the caller of the form to know who the caller was, and to specify the
    '     DataFormMode.
    '
    ' Parameters:
    '   caller:
    '     The object calling this method in the form.
    '
    '   mode:
    '     The form mode.
    Overloads Sub ShowForm(ByVal caller As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    '
    ' Summary:
    '     Unconditionally closes a form and does not return a value.
    Sub CloseForm()
    '
    ' Summary:
    '     Conditionally closes a form and does not return a value.
    '
    ' Parameters:
    '   caller:
    '     Form to call the close.
    Sub CloseForm(ByVal caller As Object)
    '
    ' Summary:
    '     Set the mode specific form functionality. Can be called independent of a Show().
    Sub SetFormMode()
    '
    ' Summary:
    '     Set the mode specific form functionality. Can be called independent of a Show().
    '
    ' Parameters:
    '   mode:
    Sub SetFormMode(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    '
    ' Summary:
    '     Get the form data from various external source and set it in the page.
    Sub GetData()
    '
    ' Summary:
    '     Get the form data from various external source and set it in the page.
    '
    ' Parameters:
    '   parms:
    Sub GetData(ByVal parms As Object)
    '
    ' Summary:
    '     Display the form data in an appropriate logical manner. Can be called independent
    '     of a Show().
    Sub DisplayData()
    '
    ' Summary:
    '     Display the form data in an appropriate logical manner. Can be called independent
    '     of a Show().
    '
    ' Parameters:
    '   data:
    Sub DisplayData(ByVal data As Object)
    '
    ' Summary:
    '     Display the form data in an appropriate logical manner. Can be called independent
    '     of a Show().
    '
    ' Parameters:
    '   data:
    '
    '   mode:
    Sub DisplayData(ByVal data As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    '
    ' Summary:
    '     Save the page data. Called independently of a Show().
    '
    ' Returns:
    Function SaveData() As Boolean
    '
    ' Summary:
    '     Save the page data. Called independently of a Show().
    '
    ' Returns:
    '
    ' Parameters:
    '   data:
    Function SaveData(ByVal data As Object) As Boolean
    '
    ' Summary:
    '     Validate that the data on the page is "right". Provide UI to the user letting
    '     them know what problems, if any, there may be. Called independently of a Show().
    '
    ' Returns:
    Function ValidateData() As Boolean
    '
    ' Summary:
    '     Validate that the data on the page is "right". Provide UI to the user letting
    '     them know what problems, if any, there may be. Called independently of a Show().
    '
    ' Parameters:
    '   data:
    '
    ' Returns:
    Function ValidateData(ByVal data As Object) As Boolean
    '
    ' Summary:
    '     Load the customized settings in to the form. Called independent of a Show.
    Sub LoadSettings()
    '
    ' Summary:
    '     Save the customized settings from the form. Called independent of a Show.
    Sub SaveSettings()
    '
    ' Summary:
    '     Clear the form data and any error masks, etc. Called independent of a Show.
    Sub ClearForm()
    '
    ' Summary:
    '     Enable or disable form fields as appropriate and based on the privs the current
    '     user has for a particular object. Can be called independent of a Show().
    Sub EnableDisableFields()
    '
    ' Summary:
    '     Set the up the various icons for thsi particular form.
    Sub SetupIcons()

End Interface
