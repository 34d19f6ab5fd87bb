' Wraps two date pickers as a from/to pair. Each date passes straight through to its own picker's
' SelectedDate, and one width is shared between them; the two dates are independent, so FromDate
' may be later than ToDate.
Imports System.Web.UI.WebControls

Partial Class DateRangePicker
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Property FromDate() As DateTime
        Get
            Return Me.txtFrom.SelectedDate
        End Get
        Set(ByVal value As DateTime)
            Me.txtFrom.SelectedDate = value
        End Set
    End Property

    Public Property ToDate() As DateTime
        Get
            Return Me.txtTo.SelectedDate
        End Get
        Set(ByVal value As DateTime)
            Me.txtTo.SelectedDate = value
        End Set
    End Property

    Public Property Width() As Unit
        Get
            Return Me.txtFrom.Width
        End Get
        Set(ByVal value As Unit)
            ' Setting applies one width to both boxes, but the getter reads only the From box.
            Me.txtFrom.Width = value
            Me.txtTo.Width = value
        End Set
    End Property
End Class
