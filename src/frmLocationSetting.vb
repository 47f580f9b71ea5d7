' Lets the user view and change the current location. On load, the form shows the current location
' from shared globals. The list button opens a modal picker and copies the picked values into the
' fields. Save writes the fields back to the current-location globals and to AppSettings, then
' closes.
Imports System.Data.SqlServerCe

Imports Intermec.DataCollection
Imports System.IO.Ports

Public Class frmLocationSetting

    Public Sub New()
        InitializeComponent()
        ' Save is attached here rather than by a Handles clause, so it runs once per click as long
        ' as nothing else attaches it.
        AddHandler btnSave.Click, AddressOf btnSave_Click
    End Sub

    Private Sub txtFromLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmLocationSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The location code box is not filled here, only name, GUID and flag.
        txtLocation.Text = gCurrentLocationName
        txtLocationGUID.Text = gCurrentLocationGUID.ToString
        chkIsManufactory.Checked = gCurrentLocationIsManufactory

    End Sub

    Private Sub btnShowLocationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLocationList.Click
        Dim openLocationForm As New frmLocation
        ' ShowDialog blocks until the picker closes, so the fields below take the gPicked values
        ' as they stand afterwards, whatever the dialog result.
        openLocationForm.ShowDialog()
        txtLocation.Text = gPickedLocationName
        txtLocationCode.Text = gPickedLocationCode
        txtLocationGUID.Text = gPickedLocationGUID.ToString
        chkIsManufactory.Checked = gPickedIsManufactory
    End Sub

    ''' <summary>
    ''' Makes the location on the form current and keeps it in the settings file, so it is still
    ''' current after a restart.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' New Guid throws FormatException on text that is not a GUID, and then nothing below is
        ' changed or saved.
        gCurrentLocationGUID = New Guid(txtLocationGUID.Text)
        gCurrentLocationName = txtLocation.Text
        gCurrentLocationCode = txtLocationCode.Text
        gCurrentLocationIsManufactory = chkIsManufactory.Checked

        AppSettings.LocationGUID = gCurrentLocationGUID
        AppSettings.LocationName = gCurrentLocationName
        AppSettings.LocationCode = gCurrentLocationCode
        AppSettings.IsManufactory = gCurrentLocationIsManufactory
        AppSettings.SaveSettings()
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


End Class
