Partial Public Class AdeTestForm
    Inherits System.Windows.Forms.Form


End Class
