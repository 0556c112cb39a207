Namespace Controls
    Public Class CollapsePanel
        Inherits Panel
    End Class

    ''' <summary>The +/- box of a CollapseGroupBox: IsPlus while the group is closed.</summary>
    Public Class CollapseBox
        Inherits Button
        Private _isPlus As Boolean

        ''' <summary>
        ''' A new box shows "-" with IsPlus False, so a group box starts open.
        ''' </summary>
        Public Sub New()
            Size = New Size(20, 18)
            Font = New Font(Font.FontFamily, 7)
            FlatStyle = FlatStyle.Flat
            Padding = New Padding(0)
            TabStop = False
            IsPlus = False
        End Sub

        ''' <summary>
        ''' The setter also sets Text, so the sign shown always follows the state.
        ''' </summary>
        Public Property IsPlus As Boolean
            Get
                Return _isPlus
            End Get
            Set(ByVal value As Boolean)
                _isPlus = value
                Text = If(value, "+", "-")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A group box that closes to its caption line and opens again by its +/- box. The controls
    ''' below it in its parent move up or down with it, those anchored at the bottom growing.
    ''' </summary>
    Public Class CollapseGroupBox
        Inherits GroupBox
        Private Const CLOSED_HEIGHT As Integer = 20
        Public ReadOnly collapseBox As New CollapseBox
        ''' <summary>
        ''' The height at the last Minimize; Maxmize gives it back.
        ''' </summary>
        Private _openHeight As Integer

        Public Sub New()
            collapseBox.Location = New Point(6, 0)
            Controls.Add(collapseBox)
            ' A click while closed ("+") opens the group, otherwise closes it.
            AddHandler collapseBox.Click, Sub()
                                              If collapseBox.IsPlus Then
                                                  Maxmize()
                                              Else
                                                  Minimize()
                                              End If
                                          End Sub
        End Sub

        Public Property Parallel_ID As Integer

        Public Property Caption As String
            Get
                Return Text.Trim()
            End Get
            Set(ByVal value As String)
                ' Room for the +/- box before the caption.
                Text = Space(5) & value
            End Set
        End Property

        ''' <summary>
        ''' The guard makes a second Minimize do nothing, so _openHeight is never overwritten with
        ''' the closed height of 20.
        ''' </summary>
        Public Sub Minimize()
            If Not collapseBox.IsPlus Then
                _openHeight = Height
                ChangeHeight(CLOSED_HEIGHT)
                collapseBox.IsPlus = True
            End If
        End Sub

        Public Sub Maxmize()
            If collapseBox.IsPlus Then
                ChangeHeight(_openHeight)
                collapseBox.IsPlus = False
            End If
        End Sub

        ''' <summary>
        ''' Moves the siblings below by the change of height, then sets it; e.g. 120 to 20 gives a
        ''' shift of -100, so each sibling below rises 100, and Maxmize later gives +100. The box
        ''' must have a Parent when called.
        ''' </summary>
        Private Sub ChangeHeight(ByVal newHeight As Integer)
            Dim shift As Integer = newHeight - Height
            For Each sibling As Control In Parent.Controls
                ' Only siblings whose top is below this box's top move; those beside or above it
                ' stay.
                If sibling IsNot Me AndAlso sibling.Top > Top Then
                    sibling.Top += shift
                    ' A bottom-anchored sibling keeps its bottom edge: its top moves by the shift
                    ' and its height by the opposite, so at shift -100 it grows 100.
                    If (sibling.Anchor And AnchorStyles.Bottom) <> 0 Then
                        sibling.Height -= shift
                    End If
                End If
            Next
            ' The height is set last because shift was taken from the old height.
            Height = newHeight
        End Sub
    End Class
End Namespace
