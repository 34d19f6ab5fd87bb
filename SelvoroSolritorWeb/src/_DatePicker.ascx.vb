Imports System.Web.UI.WebControls

Partial Class DatePicker
    Inherits System.Web.UI.UserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Property SelectedDate() As DateTime
        Get
            ' Blank text returns Nothing, which is DateTime.MinValue, so callers must test for
            ' MinValue. Unparsable text makes CDate throw.
            If Me.txtDate.Text.Trim.Length = 0 Then Return Nothing
            Return CDate(Me.txtDate.Text)
        End Get
        Set(ByVal value As DateTime)
            ' MinValue, which the getter gives for blank text, leaves the box blank. CStr and
            ' CDate both use the current culture, so a value only reads back correctly under the
            ' same culture.
            Me.txtDate.Text = If(value = DateTime.MinValue, "", CStr(value))
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return Me.txtDate.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.imgCalendar.Visible = value
            Me.txtDate.Enabled = value
        End Set
    End Property

    Public Property Width() As Unit
        Get
            Return Me.txtDate.Width
        End Get
        Set(ByVal value As Unit)
            Me.txtDate.Width = value
        End Set
    End Property
End Class
