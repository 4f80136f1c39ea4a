''' <summary>
''' 生年月日の列：セルの編集に DateTimePicker を使う列
''' </summary>
Public Class CalendarColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' Each cell the column creates is cloned from this template, so every cell in the column is a
    ''' CalendarCell.
    ''' </summary>
    Public Sub New()
        MyBase.New(New CalendarCell())
    End Sub

End Class

''' <summary>
''' 日付のセル。値は "" や Nothing も取り、編集後は "yyyy/MM/dd" の文字列になる
''' </summary>
Public Class CalendarCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' DataGridViewTextBoxCell's own InitializeEditingControl is not called: under Mono it puts its
        ' TextBox in the DateTimePicker's place
        Dim ctl As CalendarEditingControl = CType(DataGridView.EditingControl, CalendarEditingControl)
        ' IsDate accepts Date values and text that parses as a date, but "" and Nothing fail it.
        ' An empty birth date therefore opens the picker on today's date instead of reaching
        ' CDate.
        If IsDate(Me.Value) Then
            ctl.Value = CDate(Me.Value)
        Else
            ctl.Value = DateTime.Today
        End If
    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' The grid creates an editing control of this type and hands it to
            ' InitializeEditingControl through DataGridView.EditingControl.
            Return GetType(CalendarEditingControl)
        End Get
    End Property

    Public Overrides ReadOnly Property ValueType() As Type
        Get
            ' A String value type lets a cell hold "" and matches the "yyyy/MM/dd" text that the
            ' editor returns on commit.
            Return GetType(String)
        End Get
    End Property

End Class

''' <summary>
''' セル編集用の DateTimePicker
''' </summary>
Public Class CalendarEditingControl
    Inherits DateTimePicker
    Implements IDataGridViewEditingControl

    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    Public Sub New()
        Me.Format = DateTimePickerFormat.Custom
        ' With the custom format, the picker shows the same text that EditingControlFormattedValue
        ' returns.
        Me.CustomFormat = "yyyy/MM/dd"
    End Sub

    ''' <summary>
    ''' The getter always builds text from the picker's Value, so it is never empty. The setter
    ''' ignores anything IsDate rejects and keeps the previous date.
    ''' </summary>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.Value.ToString("yyyy/MM/dd")
        End Get
        Set(ByVal value As Object)
            If IsDate(value) Then
                Me.Value = CDate(value)
            End If
        End Set
    End Property

    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        ' The context is ignored. The committed cell value is always text such as "2001/09/03".
        Return Me.Value.ToString("yyyy/MM/dd")
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
        Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return rowIndexNum
        End Get
        Set(ByVal value As Integer)
            rowIndexNum = value
        End Set
    End Property

    ''' <summary>
    ''' Arrow, Home, End and page keys stay with the picker so the user can move between the date
    ''' parts and change them. For any other key, the picker takes it only when the grid does not
    ''' want it, so Tab still moves to the next cell.
    ''' </summary>
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.End, Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                Return Not dataGridViewWantsInputKey
        End Select
    End Function

    ''' <summary>
    ''' Nothing is prepared here, because InitializeEditingControl has already set the date.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            ' The picker's size does not depend on its value, so the grid never needs to move it.
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            ' OnValueChanged sets this to True, and the grid reads and resets it through this
            ' property.
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return MyBase.Cursor
        End Get
    End Property

    ' 日付が変わったらグリッドに知らせ、確定時に CellValueChanged を起こす
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)
        valueIsChanged = True
        ' dataGridViewControl stays Nothing until the grid assigns EditingControlDataGridView. A
        ' date change before then only sets the flag.
        If dataGridViewControl IsNot Nothing Then
            dataGridViewControl.NotifyCurrentCellDirty(True)
        End If
        MyBase.OnValueChanged(eventargs)
    End Sub

End Class
