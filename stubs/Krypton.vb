' Stand-in for the Krypton toolkit (ComponentFactory.Krypton.Toolkit): plain Windows Forms controls, no themes or rendering.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace ComponentFactory.Krypton.Toolkit
    Public Enum PaletteModeManager
        Office2007Blue
        Office2007Silver
        Office2007Black
        Office2010Blue
        Office2010Silver
        Office2010Black
        SparkleBlue
    End Enum
    Public Enum PaletteButtonSpecStyle
        ArrowLeft = 2
        ArrowRight
        ArrowUp
        ArrowDown
        FormClose
        FormRestore
    End Enum
    Public Enum PaletteBackStyle
        [Default]
    End Enum
    Public Enum LabelStyle
        NormalControl
        BoldControl
        ItalicPanel
        BoldPanel
        GroupBoxCaption
    End Enum
    Public Enum VisualOrientation
        Top
        Left
    End Enum
    Public Enum KryptonContextMenuPositionH
        Before
    End Enum
    Public Enum KryptonContextMenuPositionV
        Below
    End Enum

    ' Holder for the values and state objects; Text and Heading go to the control shown.
    Public Class StateValues
        Friend C As Control
        Sub New(c As Control)
            Me.C = c
        End Sub
        Public Property Text As String
            Get
                Return C.Text
            End Get
            Set(v As String)
                C.Text = v
            End Set
        End Property
        Public Property Heading As String
            Get
                Return C.Text
            End Get
            Set(v As String)
                C.Text = v
            End Set
        End Property
        Public Property ExtraText As String
        Public Property Image As Image
        Public Property ImageCheckedNormal As Image
        Public Property ImageCheckedPressed As Image
        Public Property ImageCheckedTracking As Image
        Public ReadOnly Property ImageStates As StateValues
            Get
                Return Me
            End Get
        End Property
        Public Property Font As Font
        Public Property TextColor As Color
    End Class

    Public Class PaletteBase
        Public Property BaseFontSize As Single
    End Class

    Public Class KryptonManager
        Inherits Component
        ''' <summary>
        ''' This is only stored here. In Krypton, GlobalPaletteMode restyles every control that
        ''' follows the global palette, but no control in this stub reads it.
        ''' </summary>
        Public Property GlobalPaletteMode As PaletteModeManager
        Public Shared ReadOnly PaletteOffice2007Black As New PaletteBase, PaletteOffice2010Black As New PaletteBase, PaletteOffice2007Blue As New PaletteBase,
            PaletteOffice2010Blue As New PaletteBase, PaletteOffice2007Silver As New PaletteBase, PaletteOffice2010Silver As New PaletteBase, PaletteSparkleBlue As New PaletteBase
    End Class

    Public Class KryptonForm
        Inherits Form
        Public Property TextExtra As String
    End Class
    Public Class KryptonButton
        Inherits Button
        Public ReadOnly Property Values As New StateValues(Me)
    End Class
    Public Class KryptonCheckBox
        Inherits CheckBox
        Public Sub New()
            AutoSize = True
        End Sub
        Public ReadOnly Property Values As New StateValues(Me)
        Public Property LabelStyle As LabelStyle
    End Class
    Public Class KryptonRadioButton
        Inherits RadioButton
        Public Sub New()
            AutoSize = True
        End Sub
        Public ReadOnly Property Values As New StateValues(Me)
    End Class
    Public Class KryptonLabel
        Inherits Label
        Public Sub New()
            AutoSize = True
        End Sub
        Public ReadOnly Property Values As New StateValues(Me)
        Public Property LabelStyle As LabelStyle
    End Class
    Public Class KryptonWrapLabel
        Inherits Label
        Public ReadOnly Property StateNormal As New StateValues(Me)
        Public Property LabelStyle As LabelStyle
    End Class
    Public Class KryptonLinkLabel
        Inherits LinkLabel
    End Class
    Public Class KryptonTextBox
        Inherits TextBox
        Public ReadOnly Property ButtonSpecs As New ButtonSpecList(Me)
    End Class
    Public Class KryptonRichTextBox
        Inherits RichTextBox
    End Class
    Public Class KryptonListBox
        Inherits ListBox
        Public ReadOnly Property ListBox As ListBox
            Get
                Return Me
            End Get
        End Property
    End Class
    Public Class KryptonComboBox
        Inherits ComboBox
    End Class
    Public Class KryptonNumericUpDown
        Inherits NumericUpDown
    End Class
    Public Class KryptonDateTimePicker
        Inherits DateTimePicker
    End Class
    Public Class KryptonDataGridView
        Inherits DataGridView
    End Class
    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Property PanelBackStyle As PaletteBackStyle
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
    Public Class KryptonSplitContainer
        Inherits SplitContainer
    End Class
    Public Class KryptonBorderEdge
        Inherits Control
        Sub New()
            Size = New Size(1, 1)
            ' Krypton draws the edge as a palette-coloured line. Here it is a 1×1 control filled
            ' with ControlDark, so its size comes only from docking or the caller.
            BackColor = SystemColors.ControlDark
        End Sub
    End Class

    ' A button spec is shown as a small button docked right in its owner (text box or header).
    Public Class ButtonSpecAny
        Inherits Component
        Friend B As New Button With {.Dock = DockStyle.Right, .Width = 22, .FlatStyle = FlatStyle.Flat, .TabStop = False}
        Friend Owner As KryptonHeaderGroup
        Private t As PaletteButtonSpecStyle, txt As String
        Public Event Click As EventHandler
        Sub New()
            AddHandler B.Click, Sub() PerformClick()
            Type = 0
        End Sub
        Public Property UniqueName As String
        Public Property ExtraText As String
        Public Property Text As String
            Get
                Return txt
            End Get
            Set(v As String)
                txt = v : Type = t
            End Set
        End Property
        Public Property Type As PaletteButtonSpecStyle
            Get
                Return t
            End Get
            Set(v As PaletteButtonSpecStyle)
                t = v
                ' Krypton draws an image for the spec's type; this stub shows text instead. It
                ' shows the spec's own Text if one is set, otherwise one character of "<>^vx#" at
                ' position v − 1: ArrowLeft (2) gives "<" and FormRestore (7) gives "#". Any other
                ' type, including the 0 set in New, shows "...".
                B.Text = If(txt <> "", txt, If(v >= PaletteButtonSpecStyle.ArrowLeft And v <= PaletteButtonSpecStyle.FormRestore, Mid("<>^vx#", v - 1, 1), "..."))
            End Set
        End Property
        Public Property Style As PaletteButtonSpecStyle
            Get
                Return Type
            End Get
            Set(v As PaletteButtonSpecStyle)
                Type = v
            End Set
        End Property
        ' An arrow button of a header group collapses or expands it and turns its arrow round.
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            If Owner IsNot Nothing AndAlso t >= PaletteButtonSpecStyle.ArrowLeft AndAlso t <= PaletteButtonSpecStyle.ArrowDown Then
                Type = t Xor 1
                Owner.Collapsed = Not Owner.Collapsed
            End If
        End Sub
    End Class
    Public Class ButtonSpecHeaderGroup
        Inherits ButtonSpecAny
    End Class

    Public Class ButtonSpecList
        Inherits Collection(Of ButtonSpecAny)
        Private P As Control
        Sub New(p As Control)
            Me.P = p
        End Sub
        Public Sub AddRange(a As ButtonSpecAny())
            For Each s In a
                Add(s)
            Next
        End Sub
        Protected Overrides Sub InsertItem(i As Integer, s As ButtonSpecAny)
            MyBase.InsertItem(i, s)
            s.Owner = TryCast(P.Parent, KryptonHeaderGroup)
            P.Controls.Add(s.B)
        End Sub
    End Class

    ' Panel with a header line (heading and button specs) above its Panel; collapsing leaves the header.
    Public Class KryptonHeaderGroup
        Inherits KryptonPanel
        Private H As New Panel With {.Dock = DockStyle.Top, .Height = 24}, isCollapsed As Boolean, expandedSize As Integer
        Public ReadOnly Property Panel As New KryptonPanel With {.Dock = DockStyle.Fill}
        Public ReadOnly Property ValuesPrimary As New StateValues(New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft})
        Public ReadOnly Property ButtonSpecs As New ButtonSpecList(H)
        Public Event CollapsedChanged As EventHandler
        Sub New()
            Controls.Add(Panel)
            Controls.Add(H)
            H.Controls.Add(ValuesPrimary.C)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ValuesPrimary.Heading = Text
        End Sub
        Public Property HeaderPositionPrimary As VisualOrientation
            Get
                Return If(H.Dock = DockStyle.Left, VisualOrientation.Left, VisualOrientation.Top)
            End Get
            Set(v As VisualOrientation)
                H.Dock = If(v = VisualOrientation.Left, DockStyle.Left, DockStyle.Top)
                H.Size = New Size(24, 24)
            End Set
        End Property
        Public Property Collapsed As Boolean
            Get
                Return isCollapsed
            End Get
            Set(v As Boolean)
                If v = isCollapsed Then Return
                isCollapsed = v
                Panel.Visible = Not v
                If H.Dock = DockStyle.Top Then
                    If v Then expandedSize = Height : Height = H.Height Else Height = expandedSize
                Else
                    If v Then expandedSize = Width : Width = H.Width Else Width = expandedSize
                End If
                RaiseEvent CollapsedChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Overrides Function GetPreferredSize(p As Size) As Size
            If Not isCollapsed Then Return MyBase.GetPreferredSize(p)
            If H.Dock = DockStyle.Left Then Return New Size(H.Width, Height)
            Return New Size(ValuesPrimary.C.PreferredSize.Width + 24 * ButtonSpecs.Count, H.Height)
        End Function
    End Class

    ' Context menu: plain objects holding Items; Show builds a ContextMenuStrip whose items raise the items' Click.
    Public Class KryptonContextMenuItemBase
        Inherits Component
        Public ReadOnly Property Items As New List(Of KryptonContextMenuItemBase)
        Friend Sub AddTo(c As ToolStripItemCollection)
            For Each i In Items
                If TypeOf i Is KryptonContextMenuSeparator Then
                    c.Add(New ToolStripSeparator)
                ElseIf TypeOf i Is KryptonContextMenuItem Then
                    Dim k = CType(i, KryptonContextMenuItem), m As New ToolStripMenuItem(k.Text, Nothing, Sub() k.PerformClick())
                    k.AddTo(m.DropDownItems)
                    c.Add(m)
                Else
                    i.AddTo(c)
                End If
            Next
        End Sub
    End Class
    Public Class KryptonContextMenu
        Inherits KryptonContextMenuItemBase
        Public Function Show(caller As Object, Optional h As KryptonContextMenuPositionH = 0, Optional v As KryptonContextMenuPositionV = 0) As Boolean
            Dim s As New ContextMenuStrip
            AddTo(s.Items)
            s.Show(Cursor.Position)
            Return True
        End Function
    End Class
    Public Class KryptonContextMenuItems
        Inherits KryptonContextMenuItemBase
    End Class
    Public Class KryptonContextMenuSeparator
        Inherits KryptonContextMenuItemBase
    End Class
    Public Class KryptonContextMenuItem
        Inherits KryptonContextMenuItemBase
        Public Property Text As String
        Public Event Click As EventHandler
        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class
End Namespace
