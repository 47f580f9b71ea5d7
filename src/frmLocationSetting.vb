Imports System.Data.SqlServerCe

Imports Intermec.DataCollection
Imports System.IO.Ports

Public Class frmLocationSetting

    Public Sub New()
        InitializeComponent()
        AddHandler btnSave.Click, AddressOf btnSave_Click
    End Sub

    Private Sub txtFromLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The location code is not loaded here, so it stays empty until a location is picked from
        ' the list.
        txtLocation.Text = gCurrentLocationName.ToString
        txtLocationGUID.Text = gCurrentLocationGUID.ToString
        chkIsManufactory.Checked = gCurrentLocationIsManufactory

    End Sub

    Private Sub btnShowLocationList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLocationList.Click
        Dim openLocationForm As New frmLocation
        openLocationForm.ShowDialog()
        ' The dialog result is not checked; these fields take whatever the picked-location globals
        ' hold when the list closes.
        txtLocation.Text = gPickedLocationName
        txtLocationCode.Text = gPickedLocationCode
        txtLocationGUID.Text = gPickedLocationGUID.ToString
        chkIsManufactory.Checked = gPickedIsManufactory
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


End Class
