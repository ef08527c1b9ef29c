' Stands in for the DevExpress XtraEditors controls (DevExpress.XtraEditors, .Controls, DevExpress.Utils)
' that the forms use: each is the nearest Windows Forms control, with only the members the
' program's designers and forms set or call, and those members taking effect.
Imports System.ComponentModel

Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Class TextOptions
        Private ReadOnly mOwner As DevExpress.XtraEditors.AppearanceObject
        Private mHAlignment As HorzAlignment = HorzAlignment.Default

        Friend Sub New(ByVal owner As DevExpress.XtraEditors.AppearanceObject)
            mOwner = owner
        End Sub

        Public Property HAlignment() As HorzAlignment
            Get
                Return mHAlignment
            End Get
            Set(ByVal value As HorzAlignment)
                mHAlignment = value
                mOwner.Apply()
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum BorderStyles
        [Default]
        Office2003
    End Enum

    ''' <summary>A button of an editor: kept, not drawn.</summary>
    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.Generic.List(Of EditorButton)
    End Class

End Namespace

Namespace DevExpress.XtraEditors

    Public Class AppearanceOptions
        Private ReadOnly mOwner As AppearanceObject
        Private mUseBackColor, mUseForeColor, mUseFont, mUseTextOptions As Boolean

        Friend Sub New(ByVal owner As AppearanceObject)
            mOwner = owner
        End Sub

        Public Property UseBackColor() As Boolean
            Get
                Return mUseBackColor
            End Get
            Set(ByVal value As Boolean)
                mUseBackColor = value
                mOwner.Apply()
            End Set
        End Property

        Public Property UseForeColor() As Boolean
            Get
                Return mUseForeColor
            End Get
            Set(ByVal value As Boolean)
                mUseForeColor = value
                mOwner.Apply()
            End Set
        End Property

        Public Property UseFont() As Boolean
            Get
                Return mUseFont
            End Get
            Set(ByVal value As Boolean)
                mUseFont = value
                mOwner.Apply()
            End Set
        End Property

        Public Property UseTextOptions() As Boolean
            Get
                Return mUseTextOptions
            End Get
            Set(ByVal value As Boolean)
                mUseTextOptions = value
                mOwner.Apply()
            End Set
        End Property
    End Class

    ''' <summary>Colours, font and alignment; each takes effect on the control once its Use… option is on.</summary>
    Public Class AppearanceObject
        Private ReadOnly mControl As Control
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty
        Private mFont As Font
        Private ReadOnly mOptions As AppearanceOptions
        Private ReadOnly mTextOptions As DevExpress.Utils.TextOptions

        Friend Sub New(ByVal ctl As Control)
            mControl = ctl
            mOptions = New AppearanceOptions(Me)
            mTextOptions = New DevExpress.Utils.TextOptions(Me)
        End Sub

        Public Property BackColor() As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                Apply()
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                Apply()
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value
                Apply()
            End Set
        End Property

        Public ReadOnly Property Options() As AppearanceOptions
            Get
                Return mOptions
            End Get
        End Property

        Public ReadOnly Property TextOptions() As DevExpress.Utils.TextOptions
            Get
                Return mTextOptions
            End Get
        End Property

        Friend Sub Apply()
            If mOptions.UseBackColor AndAlso Not mBackColor.IsEmpty Then mControl.BackColor = mBackColor
            If mOptions.UseForeColor AndAlso Not mForeColor.IsEmpty Then mControl.ForeColor = mForeColor
            If mOptions.UseFont AndAlso mFont IsNot Nothing Then mControl.Font = mFont
            If mOptions.UseTextOptions Then
                Dim align As HorizontalAlignment = HorizontalAlignment.Left
                If mTextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center Then align = HorizontalAlignment.Center
                If mTextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far Then align = HorizontalAlignment.Right
                If TypeOf mControl Is TextBox Then
                    DirectCast(mControl, TextBox).TextAlign = align
                ElseIf TypeOf mControl Is Label Then
                    DirectCast(mControl, Label).TextAlign = CType([Enum].Parse(GetType(ContentAlignment), "Middle" & align.ToString()), ContentAlignment)
                End If
            End If
        End Sub
    End Class

    ''' <summary>The editor settings object; the designers call BeginInit/EndInit on it.</summary>
    Public Class RepositoryItem
        Implements ISupportInitialize

        Private ReadOnly mAppearance As AppearanceObject
        Private ReadOnly mButtons As New Controls.EditorButtonCollection()
        Private mBorderStyle As Controls.BorderStyles = Controls.BorderStyles.Default
        Protected ReadOnly OwnerControl As Control

        Friend Sub New(ByVal owner As Control)
            OwnerControl = owner
            mAppearance = New AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Appearance() As AppearanceObject
            Get
                Return mAppearance
            End Get
        End Property

        Public ReadOnly Property Buttons() As Controls.EditorButtonCollection
            Get
                Return mButtons
            End Get
        End Property

        Public Property BorderStyle() As Controls.BorderStyles
            Get
                Return mBorderStyle
            End Get
            Set(ByVal value As Controls.BorderStyles)
                ' The value is only kept, so the control's border looks the same for every value,
                ' unlike DevExpress, which draws the editor's border in the chosen style.
                mBorderStyle = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class LabelControl
        Inherits Label

        Private ReadOnly mAppearance As AppearanceObject

        Public Sub New()
            mAppearance = New AppearanceObject(Me)
            AutoSize = True
        End Sub

        Public ReadOnly Property Appearance() As AppearanceObject
            Get
                Return mAppearance
            End Get
        End Property
    End Class

    Public Class CheckEditProperties
        Inherits RepositoryItem

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        ''' <summary>The text beside the box.</summary>
        Public Property Caption() As String
            Get
                Return OwnerControl.Text
            End Get
            Set(ByVal value As String)
                OwnerControl.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A check box; ticking or unticking raises CheckedChanged and EditValueChanged.</summary>
    Public Class CheckEdit
        Inherits CheckBox

        Private ReadOnly mProperties As CheckEditProperties

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties = New CheckEditProperties(Me)
        End Sub

        Public ReadOnly Property Properties() As CheckEditProperties
            Get
                Return mProperties
            End Get
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            RaiseEvent EditValueChanged(Me, e)
        End Sub
    End Class

    Public Class TextEditProperties
        Inherits RepositoryItem

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public Property CharacterCasing() As CharacterCasing
            Get
                Return DirectCast(OwnerControl, TextBox).CharacterCasing
            End Get
            Set(ByVal value As CharacterCasing)
                DirectCast(OwnerControl, TextBox).CharacterCasing = value
            End Set
        End Property
    End Class

    Public Class TextEdit
        Inherits TextBox

        Private ReadOnly mProperties As TextEditProperties

        Public Sub New()
            mProperties = New TextEditProperties(Me)
        End Sub

        Public ReadOnly Property Properties() As TextEditProperties
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                ' In this stub this is always the box's text as a string, so a number or date set
                ' here reads back as its ToString text and Nothing or DBNull reads back as an
                ' empty string; DevExpress's TextEdit gives back the object that was set.
                Return Text
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then Text = "" Else Text = value.ToString()
            End Set
        End Property
    End Class

    Public Class ComboBoxEditProperties
        Inherits RepositoryItem

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        ''' <summary>The drop-down list itself.</summary>
        Public ReadOnly Property Items() As ComboBox.ObjectCollection
            Get
                Return DirectCast(OwnerControl, ComboBox).Items
            End Get
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox

        Private ReadOnly mProperties As ComboBoxEditProperties

        Public Sub New()
            mProperties = New ComboBoxEditProperties(Me)
        End Sub

        Public ReadOnly Property Properties() As ComboBoxEditProperties
            Get
                Return mProperties
            End Get
        End Property
    End Class

    Public Class VistaTimeProperties
        Implements ISupportInitialize

        Private ReadOnly mButtons As New Controls.EditorButtonCollection()

        Public ReadOnly Property Buttons() As Controls.EditorButtonCollection
            Get
                Return mButtons
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DateEditProperties
        Inherits RepositoryItem

        Private ReadOnly mVista As New VistaTimeProperties()

        Friend Sub New(ByVal owner As Control)
            MyBase.New(owner)
        End Sub

        Public ReadOnly Property VistaTimeProperties() As VistaTimeProperties
            Get
                Return mVista
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A date picker. EditValue is the date or Nothing; Text takes a date or date text and reads
    ''' back the date as the current culture's short date ("" when there is none).
    ''' </summary>
    Public Class DateEdit
        Inherits DateTimePicker

        Private ReadOnly mProperties As DateEditProperties
        Private mHasValue As Boolean
        Private mSetting As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            mProperties = New DateEditProperties(Me)
            Format = DateTimePickerFormat.Short
            CustomFormat = " "
        End Sub

        Public ReadOnly Property Properties() As DateEditProperties
            Get
                Return mProperties
            End Get
        End Property

        Public Property EditValue() As Object
            Get
                ' Only the date part comes back, because SetDate drops any time given through
                ' EditValue or Text, where DevExpress's DateEdit keeps the whole DateTime it was
                ' given.
                If mHasValue Then Return Value.Date
                Return Nothing
            End Get
            Set(ByVal v As Object)
                If v Is Nothing OrElse v Is DBNull.Value OrElse (TypeOf v Is String AndAlso CStr(v).Trim() = "") Then
                    SetDate(Nothing)
                Else
                    SetDate(CDate(v))
                End If
            End Set
        End Property

        Public Overrides Property Text() As String
            Get
                If Not mHasValue Then Return ""
                Return Value.Date.ToString("d", Globalization.CultureInfo.CurrentCulture)
            End Get
            Set(ByVal v As String)
                Dim d As Date
                If v Is Nothing OrElse v.Trim() = "" Then
                    SetDate(Nothing)
                ElseIf Date.TryParse(v, Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) Then
                    SetDate(d)
                Else
                    Throw New FormatException("Not a date: " & v)
                End If
            End Set
        End Property

        Private Sub SetDate(ByVal d As Date?)
            mSetting = True
            Try
                mHasValue = d.HasValue
                ' With no date the box shows blank (the custom format " ").
                Format = If(d.HasValue, DateTimePickerFormat.Short, DateTimePickerFormat.Custom)
                If d.HasValue Then
                    Dim day As Date = d.Value.Date
                    If day < MinDate Then day = MinDate.Date
                    If day > MaxDate Then day = MaxDate.Date
                    Value = day
                End If
            Finally
                mSetting = False
            End Try
            OnTextChanged(EventArgs.Empty)
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            If Not mSetting Then
                ' The user picked a date.
                mHasValue = True
                Format = DateTimePickerFormat.Short
                RaiseEvent EditValueChanged(Me, e)
            End If
        End Sub
    End Class

End Namespace
