Imports System.ComponentModel

''' <summary>A caption above a text box; Text is the text box's text.</summary>
Public Class NtxLabeledTextBox
    Inherits UserControl

    ''' <summary>
    ''' The caption label is fixed at 18 pixels high, and the text box keeps its own default height
    ''' below it.
    ''' </summary>
    Private ReadOnly lblCaption As New Label With {.Dock = DockStyle.Top, .Height = 18}
    Private ReadOnly txtValue As New TextBox With {.Dock = DockStyle.Top}

    Public Sub New()
        ' With Dock set to Top, the control added last is laid out first, so adding the caption
        ' after the text box puts the caption above it.
        Controls.Add(txtValue)
        Controls.Add(lblCaption)
        Height = 45
    End Sub

    Public Property Caption As String
        Get
            Return lblCaption.Text
        End Get
        Set(value As String)
            lblCaption.Text = value
        End Set
    End Property

    ''' <summary>
    ''' UserControl normally hides Text from the property grid and the designer, so these attributes
    ''' bring it back and let the designer save it.
    ''' </summary>
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return txtValue.Text
        End Get
        Set(value As String)
            txtValue.Text = value
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return txtValue.ReadOnly
        End Get
        Set(value As Boolean)
            txtValue.ReadOnly = value
        End Set
    End Property

End Class
