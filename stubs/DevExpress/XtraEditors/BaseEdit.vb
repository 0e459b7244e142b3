' Replaces DevExpress (DevExpress.XtraEditors) for this program: the base of every editor. An editor
' is a control hosting one plain Windows Forms control; EditValue holds its value and
' EditValueChanged reports each change; Properties (a RepositoryItem) holds its settings.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>Gives editors their look; the layout control is the one the forms use.</summary>
    Public Interface IStyleController
    End Interface

    Public Class BaseControl
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly sToolTip As New ToolTip
        Private mToolTip As String = ""
        Protected InitCount As Integer

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) OnAppearanceChanged()
        End Sub

        ''' <summary>
        ''' Setting this only stores the value in this stub, unlike DevExpress, where assigning a
        ''' style controller applies that controller's appearance to the editor.
        ''' </summary>
        Public Property StyleController As IStyleController
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property AutoSizeInLayoutControl As Boolean

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = If(value, "")
                sToolTip.SetToolTip(Me, mToolTip)
                For Each c As Control In Controls
                    sToolTip.SetToolTip(c, mToolTip)
                Next
            End Set
        End Property

        Protected Overridable Sub OnAppearanceChanged()
            Appearance.ApplyTo(Me)
            Invalidate()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitCount += 1
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            InitCount = Math.Max(0, InitCount - 1)
        End Sub

        ''' <summary>Raises this control's mouse, key and click events for a hosted control.</summary>
        Protected Sub ForwardEvents(ByVal inner As Control)
            AddHandler inner.Click, Sub(s, e) OnClick(e)
            AddHandler inner.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler inner.MouseDown, Sub(s, e) OnMouseDown(Translate(inner, e))
            AddHandler inner.MouseUp, Sub(s, e) OnMouseUp(Translate(inner, e))
            AddHandler inner.MouseMove, Sub(s, e) OnMouseMove(Translate(inner, e))
            AddHandler inner.MouseClick, Sub(s, e) OnMouseClick(Translate(inner, e))
            AddHandler inner.MouseEnter, Sub(s, e) OnMouseEnter(e)
            AddHandler inner.MouseLeave, Sub(s, e) OnMouseLeave(e)
            AddHandler inner.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler inner.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler inner.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler inner.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler inner.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Private Function Translate(ByVal inner As Control, ByVal e As MouseEventArgs) As MouseEventArgs
            Dim p As Point = PointToClient(inner.PointToScreen(e.Location))
            Return New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta)
        End Function
    End Class

    ''' <summary>An editor: EditValue, EditValueChanged and Properties.</summary>
    Public Class BaseEdit
        Inherits BaseControl

        Public Event EditValueChanged As EventHandler

        Private mProperties As RepositoryItem
        Private mEditValue As Object
        ''' <summary>Above zero while the editor itself writes its hosted control.</summary>
        Protected Updating As Integer

        Public Sub New()
            mProperties = CreateProperties()
            AddHandler mProperties.Changed, AddressOf PropertiesChanged
            SetStyle(ControlStyles.Selectable, True)
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItem
            Return New RepositoryItem
        End Function

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return mProperties
            End Get
        End Property

        ''' <summary>Makes the editor use a shared item (a grid column's) as its Properties.</summary>
        Friend Sub SetProperties(ByVal item As RepositoryItem)
            RemoveHandler mProperties.Changed, AddressOf PropertiesChanged
            mProperties = item
            AddHandler mProperties.Changed, AddressOf PropertiesChanged
            OnPropertiesChanged()
        End Sub

        Private Sub PropertiesChanged(ByVal sender As Object, ByVal e As EventArgs)
            OnPropertiesChanged()
        End Sub

        ''' <summary>Applies Properties to the hosted control.</summary>
        Protected Overridable Sub OnPropertiesChanged()
            Dim a As AppearanceObject = If(Not Enabled AndAlso Properties.AppearanceDisabled.Options.UseBackColor, Properties.AppearanceDisabled,
                                         If(Properties.ReadOnly AndAlso (Properties.AppearanceReadOnly.Options.UseBackColor OrElse Properties.AppearanceReadOnly.Options.UseForeColor), Properties.AppearanceReadOnly, Properties.Appearance))
            For Each c As Control In Controls
                If a IsNot Properties.Appearance Then Properties.Appearance.ApplyTo(c)
                a.ApplyTo(c)
            Next
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            OnPropertiesChanged()
        End Sub

        Public Overridable Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(ByVal value As Object)
                If SameValue(mEditValue, value) Then Return
                mEditValue = value
                Updating += 1
                Try
                    UpdateDisplay()
                Finally
                    Updating -= 1
                End Try
                OnEditValueChanged()
            End Set
        End Property

        ''' <summary>Stores a value the user entered (the display already shows it).</summary>
        Protected Sub SetValueFromUser(ByVal value As Object)
            If SameValue(mEditValue, value) Then Return
            mEditValue = value
            OnEditValueChanged()
        End Sub

        Friend Shared Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
            If a Is Nothing Then Return b Is Nothing
            If b Is Nothing Then Return False
            Return a.GetType() Is b.GetType() AndAlso a.Equals(b)
        End Function

        ''' <summary>Shows EditValue in the hosted control.</summary>
        Protected Overridable Sub UpdateDisplay()
        End Sub

        Protected Overridable Sub OnEditValueChanged()
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Public Property EnterMoveNextControl As Boolean

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Handled Then
                e.Handled = True
                If Parent IsNot Nothing Then Parent.SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Properties.RaiseClick(Me, e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            Properties.RaiseEnter(Me, e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            MyBase.OnLeave(e)
            Properties.RaiseLeave(Me, e)
        End Sub

        ''' <summary>Puts a hosted control in the editor, filling it.</summary>
        Protected Sub Host(ByVal inner As Control)
            inner.Dock = DockStyle.Fill
            Controls.Add(inner)
            ForwardEvents(inner)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            If Controls.Count > 0 AndAlso Not ContainsFocus Then
                For Each c As Control In Controls
                    If c.CanFocus AndAlso c.Visible Then c.Focus() : Exit For
                Next
            End If
        End Sub
    End Class

End Namespace
