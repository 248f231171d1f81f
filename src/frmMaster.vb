Public Class frmMaster
    ''' <summary>
    ''' Shared by every menu handler; each choice passes disp and the target form to its BukaForm.
    ''' </summary>
    Dim ttl As New clsMove
    ''' <summary>
    ''' s must be the clicked button, since its Text becomes the title suffix. The title is rebuilt
    ''' from judul.Tag each time, so suffixes never pile up: a Tag of "Menu" with Supplier gives
    ''' "Menu -&gt; Supplier".
    ''' </summary>
    Sub BukaForm(ByVal f As Form, ByVal s As Control)
        ttl.BukaForm(disp, f)
        frmMain.judul.Text = frmMain.judul.Tag & " -> " & s.Text
    End Sub
    Private Sub mnProduk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnProduk.Click
        ' sender is narrowed to Control implicitly here.
        Me.BukaForm(frmProduk, sender)
    End Sub

    Private Sub frmMaster_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        ' The event also fires on hiding; only showing resets the panel.
        If Me.Visible Then
            ' PerformClick goes through mnProduk_Click, so the title updates exactly as for a real
            ' click.
            Me.mnProduk.PerformClick()
            SelectMenu(frmMain.mnMaster)
        End If

    End Sub

    Private Sub MnSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSupplier.Click
        Me.BukaForm(frmSupplier, sender)
    End Sub

    Private Sub MnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCustomer.Click
        Me.BukaForm(frmCustomer, sender)
    End Sub

    Private Sub BKategori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bKategori.Click
        Me.BukaForm(frmKategori, sender)
    End Sub

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Handles ties this to bVendor despite its name.
    ''' </summary>
    Private Sub mnVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bVendor.Click
        Me.BukaForm(frmVendor, sender)
    End Sub

    Private Sub mnPulsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPulsa.Click
        Me.BukaForm(frmPulsaMulti, sender)
    End Sub
End Class
