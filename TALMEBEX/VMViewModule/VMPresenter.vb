Imports System.Text
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.UserController.Interface.Services
Imports TALMEBEX.VendorManagement.DataModule

Namespace VMViewModule

    ''' <summary>
    ''' Base of the vendor management presenters: the view, its WorkItem and the vendor data;
    ''' Save and Close from the shell, status text and error messages to it; and the signed-in
    ''' staff person's rights.
    ''' </summary>
    Public MustInherit Class VMPresenter(Of TView)

        ''' <summary>The messages of the last validation; saving waits until it is empty.</summary>
        Protected _strErrorMsg As StringBuilder

        ''' <summary>
        ''' The base class only stores the view, for subclasses to use.
        ''' </summary>
        Public Property View As TView

        ''' <summary>
        ''' When a WorkItem builds the presenter, a WorkItem-typed dependency receives that WorkItem
        ''' itself. Every service lookup and event topic below goes through it, so none of them work
        ''' before the presenter is built.
        ''' </summary>
        <ServiceDependency()>
        Public Property WorkItem As WorkItem

        ''' <summary>
        ''' This receives the VendorDataService that was added to the WorkItem's services. Building
        ''' throws InvalidOperationException if none was added under that type.
        ''' </summary>
        <ServiceDependency()>
        Public Property DataService As VendorDataService

        Public Overridable Sub OnViewReady()
        End Sub

        ''' <summary>
        ''' SaveData calls this with True after a save so the data shows again read-only. The base
        ''' does nothing.
        ''' </summary>
        Protected Overridable Sub BindViewWithContext(ByVal makeReadOnly As Boolean)
        End Sub

        Protected Overridable Sub SetViewFocus()
        End Sub

        ''' <summary>
        ''' The shell's closing reaches this through OnClose and then OnCloseView.
        ''' </summary>
        Protected Overridable Sub PrepareToClose()
        End Sub

        ''' <summary>
        ''' BuildUp subscribes this method to the Save topic, which the shell fires from its Save
        ''' button.
        ''' </summary>
        <EventSubscription(EventTopicNames.Save)>
        Public Sub OnSave(ByVal sender As Object, ByVal e As EventArgs)
            ' Nothing (never validated, or reset by ClearAllMessages) and an empty builder both
            ' let the save through. Any text blocks it.
            If _strErrorMsg IsNot Nothing AndAlso _strErrorMsg.Length > 0 Then
                DisplayStatusMessage("Correct the errors before saving.", Cursors.Default)
            Else
                SaveData()
            End If
        End Sub

        ''' <summary>Writes the vendor's data, stamped with the signed-in user, and shows it again read-only.</summary>
        Protected Overridable Sub SaveData()
            ' The login service must exist, or Get throws before anything is written. The user ID
            ' passed here is what Save stamps as ModifiedUserName on each adjustment whose
            ' attributes changed.
            DataService.Save(WorkItem.Services.Get(Of ILoginService)(True).GetUserID())
            ' The view is rebound only after the write returns, so a Save that throws leaves it
            ' editable and shows no "Saved".
            BindViewWithContext(True)
            SetViewFocus()
            DisplayStatusMessage("Saved", Cursors.Default)
        End Sub

        <EventSubscription(EventTopicNames.Close)>
        Public Sub OnClose(ByVal sender As Object, ByVal e As EventArgs)
            OnCloseView()
        End Sub

        Public Overridable Sub OnCloseView()
            PrepareToClose()
        End Sub

        Public Sub DisplayStatusMessage(ByVal text As String, ByVal newCursor As Cursor)
            ' The cursor is set before the status fires, so a wait cursor is already showing while
            ' subscribers run.
            Cursor.Current = newCursor
            ' EventTopics creates the topic on first use, so with no subscriber this does nothing.
            ' The shell's OnStatusMessage puts the text in its status bar.
            WorkItem.EventTopics(EventTopicNames.StatusMessage).Fire(Me, New EventArgs(Of String)(text))
        End Sub

        ''' <summary>Shows the messages in the shell's message list, in place of the ones before.</summary>
        Public Sub OnSendMessages(ByVal sender As Object, ByVal e As EventArgs(Of ClientList(Of cErrorMessage)))
            ' This passes on the caller's sender and list unchanged. The shell binds that list as
            ' its message list's DataSource.
            WorkItem.EventTopics(EventTopicNames.Messages).Fire(sender, e)
        End Sub

        Public Sub ClearAllMessages()
            ' This resets to Nothing rather than to an empty builder; OnSave treats both as no
            ' errors.
            _strErrorMsg = Nothing
            ' An empty list replaces whatever the message list was showing, which empties it.
            OnSendMessages(Me, New EventArgs(Of ClientList(Of cErrorMessage))(New ClientList(Of cErrorMessage)))
        End Sub

        Public Function GetAccess(ByVal unitName As String, ByVal localAgencyId As Guid) As IUnitAccess
            ' Rights are looked up for the signed-in staff person on every call. No result is
            ' kept.
            Return UserService.GetUnitAccess(LoginStaffPersonId, unitName, localAgencyId)
        End Function

        Public Function GetExecutePermissionLevel(ByVal permissionName As String) As Level
            Return UserService.GetExecutePermissionLevel(LoginStaffPersonId, permissionName)
        End Function

        Public Function GetDeleteConfirmation(ByVal itemName As String) As Boolean
            ' The result is True only when the user answers Yes.
            Return MessageBox.Show("Delete this " & itemName & "?", "Delete " & itemName,
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        End Function

        Private ReadOnly Property UserService As IUserService
            Get
                ' The service is fetched on each use with ensureExists True, so a missing one
                ' throws InvalidOperationException here.
                Return WorkItem.Services.Get(Of IUserService)(True)
            End Get
        End Property

        Private ReadOnly Property LoginStaffPersonId As Guid
            Get
                ' This is the staff person ID that rights are checked against, not the user ID
                ' that SaveData stamps.
                Return WorkItem.Services.Get(Of ILoginService)(True).GetStfpID()
            End Get
        End Property

    End Class

End Namespace
