''' <summary>
''' Dialog that asks for an optional date range. OK copies each checked picker into the read-only
''' properties and closes with DialogResult.OK, while Cancel closes without setting them, so callers
''' should read daData and aData only after an OK result.
''' </summary>
Public Class frmInvioFCDradetix

    ''' <summary>
    ''' Stays Nothing when the picker is unchecked, meaning no bound on that side.
    ''' </summary>
    Private mDaData As Date? = Nothing
    Private mAData As Date? = Nothing

    Public ReadOnly Property daData() As Date?
        Get
            Return mDaData
        End Get
    End Property

    Public ReadOnly Property aData() As Date?
        Get
            Return mAData
        End Get
    End Property

    Private Sub frmInvioFCDradetix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The range defaults to the last 30 days, starting at midnight 30 days ago and ending now.
        dtaDallaData.Value = DateAdd(DateInterval.Day, -30, Now.Date)
        dtaAllaData.Value = Now
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If dtaDallaData.Checked Then mDaData = dtaDallaData.Value
        If dtaAllaData.Checked Then
            mAData = dtaAllaData.Value
            ' An end day other than today becomes 23:59 of that day (1439 minutes after midnight)
            ' so the whole day is included; today keeps the picker's time.
            If mAData.Value.Date <> Now.Date Then
                mAData = mAData.Value.Date.AddMinutes(60 * 24 - 1)
            End If
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
