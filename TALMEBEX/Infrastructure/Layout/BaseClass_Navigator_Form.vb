Namespace Infrastructure.Layout

    ''' <summary>
    ''' Base of the navigator panels: a header, the navigator over one binding source with Add,
    ''' Edit and Delete, the modified-by labels, and the switch between view and edit.
    ''' </summary>
    Public Class BaseClass_Navigator_Form
        Inherits Form

        Private ReadOnly lblHeader As New Label With {.Dock = DockStyle.Top, .Height = 24,
            .Font = New Font("Tahoma", 10.0!, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Protected baseNavigatorUserControl As New NavigatorUserControl
        Protected txtFocus As New TextBox With {.Location = New Point(-200, -200), .Size = New Size(10, 20)}
        Protected lblModifiedUser As New Label With {.AutoSize = True}
        Protected lblmodifiedDate As New Label With {.AutoSize = True}

        Protected _canAdd As Boolean
        Protected _canEdit As Boolean
        Protected _canDelete As Boolean
        ''' <summary>Set while the user edits; the panel validates its records only then.</summary>
        Protected _enableValidate As Boolean

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            ' The navigator is in front of the header, so the header docks first, at the top.
            Controls.AddRange(New System.Windows.Forms.Control() {baseNavigatorUserControl, lblHeader, txtFocus, lblModifiedUser, lblmodifiedDate})
            AddHandler baseNavigatorUserControl.btnAdd.Click, Sub() OnAddNewItemClick()
            AddHandler baseNavigatorUserControl.btnEdit.Click, Sub() OnEditItemClick()
            AddHandler baseNavigatorUserControl.btnDelete.Click, Sub() DeleteClick()
        End Sub

        Public Property HeaderText As String
            Get
                Return lblHeader.Text
            End Get
            Set(ByVal value As String)
                lblHeader.Text = value
            End Set
        End Property

        Protected ReadOnly Property NavigatorControl As NavigatorUserControl
            Get
                Return baseNavigatorUserControl
            End Get
        End Property

        Protected Overridable Sub MakeReadOnly(ByVal value As Boolean)
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If NavigatorControl.BindingSource IsNot Nothing Then AddHandler NavigatorControl.BindingSource.ListChanged, AddressOf Source_ListChanged
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>
        ''' Mono shows no change that the current record makes to itself (an approver stamped on
        ''' it, say): the controls bound to the changed property read it again.
        ''' </summary>
        Private Sub Source_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e.ListChangedType = ListChangedType.ItemChanged AndAlso e.PropertyDescriptor IsNot Nothing _
                    AndAlso e.NewIndex = NavigatorControl.BindingSource.Position Then
                ReadBoundValues(Me, sender, e.PropertyDescriptor.Name)
            End If
        End Sub

        Private Shared Sub ReadBoundValues(ByVal parent As System.Windows.Forms.Control, ByVal source As Object, ByVal field As String)
            For Each ctl As System.Windows.Forms.Control In parent.Controls
                For Each bound As Binding In ctl.DataBindings
                    If bound.DataSource Is source AndAlso bound.BindingMemberInfo.BindingField = field Then bound.ReadValue()
                Next
                ReadBoundValues(ctl, source, field)
            Next
        End Sub

        ''' <summary>Add, Edit and Delete follow the rights; Edit and Delete need a record.</summary>
        Protected Overridable Sub SetSecurity()
            Dim hasItem As Boolean = NavigatorControl.BindingSource IsNot Nothing AndAlso NavigatorControl.BindingSource.Count > 0
            NavigatorControl.NavigatorAddIsEnabled = _canAdd
            NavigatorControl.NavigatorEditIsEnabled = _canEdit AndAlso hasItem
            NavigatorControl.NavigatorDeleteIsEnabled = _canDelete AndAlso hasItem
        End Sub

        ''' <summary>Validation goes on, then a new item is added to the binding source and opened for editing.</summary>
        Protected Overridable Sub OnAddNewItemClick()
            _enableValidate = True
            ' The records have no parameterless constructor: the form's AddingNew handler makes them.
            ' Mono leaves the current record where it was, so the new one is made current here.
            Dim source As BindingSource = NavigatorControl.BindingSource
            source.AllowNew = True
            source.Position = source.IndexOf(source.AddNew())
            BeginEdit()
        End Sub

        Protected Overridable Sub OnEditItemClick()
            _enableValidate = True
            BeginEdit()
        End Sub

        Private Sub BeginEdit()
            MakeReadOnly(False)
            NavigatorControl.NavigatorEditIsEnabled = False
        End Sub

        ''' <summary>Removes the current item; False when nothing was deleted.</summary>
        Protected Overridable Function DeleteItem() As Boolean
            NavigatorControl.BindingSource.RemoveCurrent()
            Return True
        End Function

        Private Sub DeleteClick()
            If DeleteItem() Then
                NavigatorControl.EnableNavigation = True
                SetSecurity()
            End If
        End Sub

    End Class

    ''' <summary>The navigator: a label, the combo of the records, and the Add, Edit and Delete buttons.</summary>
    Public Class NavigatorUserControl
        Inherits UserControl

        Private ReadOnly lblNavigator As New Label With {.AutoSize = True, .Margin = New Padding(3, 8, 3, 0)}
        Public ReadOnly cboNavigator As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 250}
        Public ReadOnly btnAdd As New Button With {.Text = "Add"}
        Public ReadOnly btnEdit As New Button With {.Text = "Edit"}
        Public ReadOnly btnDelete As New Button With {.Text = "Delete"}
        Private _bindingSource As BindingSource

        Public Property DisplayMember As String
        Public Property ValueMember As String

        Public Sub New()
            Height = 32
            Dim row As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
            row.Controls.AddRange(New System.Windows.Forms.Control() {lblNavigator, cboNavigator, btnAdd, btnEdit, btnDelete})
            Controls.Add(row)
            ' A record without a display value (a new one) shows empty, not Mono's type name.
            cboNavigator.FormattingEnabled = True
            AddHandler cboNavigator.Format, Sub(sender, e) If e.Value Is e.ListItem Then e.Value = ""
        End Sub

        ''' <summary>The records the combo lists; picking one makes it current.</summary>
        Public Property BindingSource As BindingSource
            Get
                Return _bindingSource
            End Get
            Set(ByVal value As BindingSource)
                _bindingSource = value
                cboNavigator.DisplayMember = DisplayMember
                cboNavigator.ValueMember = ValueMember
                cboNavigator.DataSource = value
                ' Mono's combo does not follow the current record when the list is refilled.
                AddHandler value.ListChanged, Sub() ShowCurrent()
                AddHandler value.CurrentChanged, Sub() ShowCurrent()
                ShowCurrent()
            End Set
        End Property

        Private Sub ShowCurrent()
            If cboNavigator.SelectedIndex <> _bindingSource.Position Then cboNavigator.SelectedIndex = _bindingSource.Position
        End Sub

        Public Property EnableNavigation As Boolean
            Get
                Return cboNavigator.Enabled
            End Get
            Set(ByVal value As Boolean)
                cboNavigator.Enabled = value
            End Set
        End Property

        Public Property NavigatorLabelText As String
            Get
                Return lblNavigator.Text
            End Get
            Set(ByVal value As String)
                lblNavigator.Text = value
            End Set
        End Property

        Public Property NavigatorAddIsUsed As Boolean
            Get
                Return btnAdd.Visible
            End Get
            Set(ByVal value As Boolean)
                btnAdd.Visible = value
            End Set
        End Property

        Public Property NavigatorAddIsEnabled As Boolean
            Get
                Return btnAdd.Enabled
            End Get
            Set(ByVal value As Boolean)
                btnAdd.Enabled = value
            End Set
        End Property

        Public Property NavigatorEditIsUsed As Boolean
            Get
                Return btnEdit.Visible
            End Get
            Set(ByVal value As Boolean)
                btnEdit.Visible = value
            End Set
        End Property

        Public Property NavigatorEditIsEnabled As Boolean
            Get
                Return btnEdit.Enabled
            End Get
            Set(ByVal value As Boolean)
                btnEdit.Enabled = value
            End Set
        End Property

        Public Property NavigatorDeleteIsUsed As Boolean
            Get
                Return btnDelete.Visible
            End Get
            Set(ByVal value As Boolean)
                btnDelete.Visible = value
            End Set
        End Property

        Public Property NavigatorDeleteIsEnabled As Boolean
            Get
                Return btnDelete.Enabled
            End Get
            Set(ByVal value As Boolean)
                btnDelete.Enabled = value
            End Set
        End Property

    End Class

End Namespace
