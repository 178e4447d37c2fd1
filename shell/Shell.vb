Imports System.Configuration
Imports System.IO
Imports Microsoft.Practices.CompositeUI
Imports TALMEBEX.ErrorMessageController.Interface.BusinessEntities
Imports TALMEBEX.ErrorMessageController.Interface.Services
Imports TALMEBEX.ErrorMessageController.Services
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.Infrastructure.Interface.BusinessEntities
Imports TALMEBEX.LoginController.Interface.Services
Imports TALMEBEX.UserController.Interface.Services
Imports TALMEBEX.UserController.Services
Imports TALMEBEX.VendorManagement.DataModule
Imports TALMEBEX.VendorManagementController.Interface.Services
Imports TALMEBEX.VendorManagementController.Services

''' <summary>
''' The shell: a window that hosts the Adjustments panel, built through the root WorkItem with
''' the services of the data file, with Save and Close, a status bar and the message list.
''' </summary>
Public Class ShellForm
    Inherits Form

    ''' <summary>
    ''' The root WorkItem. Every service that the panel and its presenters look up must be added to
    ''' it before BuildUp or AddNew, because building demands each dependency exist.
    ''' </summary>
    Public ReadOnly WorkItem As New WorkItem
    Friend ReadOnly Panel As VendorAdjustment.VendorAdjustment
    ''' <summary>
    ''' Each cErrorMessage in the bound list is shown by its PublicErrorDc property.
    ''' </summary>
    Friend ReadOnly lstMessages As New ListBox With {.Dock = DockStyle.Bottom, .Height = 80, .DisplayMember = "PublicErrorDc"}
    Friend ReadOnly lblStatus As New ToolStripStatusLabel

    Public Shared Sub Main()
        ' The keys are DataFile, StaffPerson and Vendor. A relative DataFile is taken from the
        ' application's folder, and an empty or missing Vendor opens the file's first vendor.
        Dim settings As Specialized.NameValueCollection = ConfigurationManager.AppSettings
        Application.EnableVisualStyles()
        Application.Run(New ShellForm(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, settings("DataFile")),
            settings("StaffPerson"), settings("Vendor")))
    End Sub

    Public Sub New(ByVal dataFile As String, ByVal staffPerson As String, ByVal vendorId As String)
        ' The data service loads the file first. Each controller service receives its whole
        ' XElement, so all of them read the same in-memory data.
        Dim data As New VendorDataService(dataFile, vendorId)
        WorkItem.Services.Add(data)
        ' Services are keyed by the interface type given here. The data service is keyed by its
        ' own class, which is what the presenters' DataService property asks for.
        WorkItem.Services.Add(Of IVendorService)(New VendorControllerService(data.Data))
        WorkItem.Services.Add(Of IUserService)(New UserControllerService(data.Data))
        WorkItem.Services.Add(Of IErrorMessageService)(New ErrorMessageService(data.Data))
        WorkItem.Services.Add(Of ILoginService)(New LoginService(data.Data, staffPerson))
        ' This subscribes the form's OnStatusMessage and OnMessages before the panel exists, so
        ' the shell is listening whenever the panel fires.
        WorkItem.BuildUp(Me)
        ' AddNew creates the panel and builds it: its dependencies are filled and its subscribed
        ' methods are registered.
        Panel = WorkItem.AddNew(Of VendorAdjustment.VendorAdjustment)()

        Text = "Vendor Adjustments"
        Size = New Size(Panel.Width + 40, 800)
        Dim host As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        host.Controls.Add(Panel)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
        Dim btnSave As New Button With {.Text = "Save"}
        Dim btnClose As New Button With {.Text = "Close"}
        ' Save goes only through the topic, so every subscribed OnSave runs, in the order the
        ' subscribers were built.
        AddHandler btnSave.Click, Sub() WorkItem.EventTopics(EventTopicNames.Save).Fire(Me, EventArgs.Empty)
        ' Closing reaches the presenters through OnFormClosing, which fires the Close topic.
        AddHandler btnClose.Click, Sub() Close()
        buttons.Controls.AddRange(New Control() {btnSave, btnClose})
        Dim status As New StatusStrip
        status.Items.Add(lblStatus)
        ' The host is first in the collection, so it docks last and fills whatever the button bar,
        ' message list and status strip leave.
        Controls.AddRange(New Control() {host, lstMessages, buttons, status})
        Panel.Show()
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        ' The Close topic fires on every closing attempt, before the base raises FormClosing.
        ' Presenters therefore prepare to close even if a FormClosing handler then cancels.
        WorkItem.EventTopics(EventTopicNames.Close).Fire(Me, EventArgs.Empty)
        MyBase.OnFormClosing(e)
    End Sub

    <EventSubscription(EventTopicNames.StatusMessage)>
    Public Sub OnStatusMessage(ByVal sender As Object, ByVal e As EventArgs(Of String))
        lblStatus.Text = e.Data
    End Sub

    <EventSubscription(EventTopicNames.Messages)>
    Public Sub OnMessages(ByVal sender As Object, ByVal e As EventArgs(Of ClientList(Of cErrorMessage)))
        ' Binding a new list replaces all earlier messages at once.
        lstMessages.DataSource = e.Data
    End Sub

End Class
