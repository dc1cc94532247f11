' Wizard page that lists the products offered in the registration's currency and lets the user
' pick one to buy. LoadData keeps only maintenance products when an upgrade is required, and only
' other products when it is not. It adds 10% to AUD prices and fills the list view. Valid requires
' a selection. OnNext maps the selected row back to its Product, stores it in
' RegistrationInfo.ProductInfo and pushes the payment page. If loading fails or nothing qualifies,
' the user is offered the purchase web page.
Imports CYVETO.Framework.Registration.CYVETOWebService
Imports CYVETO.Framework.WindowsUI

Partial Friend Class ctl07ChooseProduct

    Public Sub New()
		MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Properties "

    Private ReadOnly Property Products() As [Product]()
        Get
            Return RegistrationInfo.ProductsByCurrency
        End Get
    End Property

#End Region

#Region " Methods "

#Region " Overrides "

    Public Overrides Sub LoadData()
        ParentWizardForm.ChangeSidePic(WizardForm.SidePicture.SideMoney)

        Try
            ' Throwing sends an empty product array to the Catch block, so the user sees the error
            ' message rather than the "no product types" one.
            If (Products.Length = 0) Then Throw New Exception("There are no products found on our server for " & _
             RegistrationInfo.ProductName)
            Dim isValid As Boolean

            lvProducts.Items.Clear()
            For Each product As [Product] In Products
                'clean up the licences so that only upgrade paths from the clients previous version will be shown
                isValid = True
                ' The match is a case-insensitive substring test. For example, "Gold Maintenance"
                ' is listed only when UpgradeRequired is true, and "Gold" only when it is false.
                If product.ProdName.ToLower.IndexOf("maintenance") = -1 And RegistrationInfo.UpgradeRequired Then

                    isValid = False
                ElseIf product.ProdName.ToLower.IndexOf("maintenance") > -1 And Not RegistrationInfo.UpgradeRequired Then
                    isValid = False
                End If

                If isValid Then
                    'add GST - AUD only
                    If RegistrationInfo.ContactDetail.CurrencyID = "AUD" Then
                        ' Both amounts are multiplied on the Product object itself, so 100 becomes
                        ' 110, and that changed value is the one shown.
                        product.ProductSellAmtAUD = product.ProductSellAmtAUD * 1.1
                        product.ProductSellAmtUSER = product.ProductSellAmtUSER * 1.1
                    End If

                    Dim productItem As ListViewItem = lvProducts.Items.Add(product.ProdName)

                    ' The "c" format takes its currency symbol from the current culture; the
                    ' currency code is appended after it.
                    productItem.SubItems.Add(product.ProductSellAmtUSER.ToString("c") & " " & RegistrationInfo.ContactDetail.CurrencyID)

                End If
                ' This runs for every product, including filtered ones, so the link label ends up
                ' with the category of the last product in the array.
                lblProdWebsite.Tag = product.CategoryID
            Next

            If lvProducts.Items.Count > 0 Then
                'select first item
                lvProducts.Items(0).Selected = True
            Else
                Dim msg As String = "There was no product types were found."
                msg += ControlChars.NewLine + ControlChars.NewLine
                msg += "Do you want to go to the CYVETO website to purchase this product now?"
                Dim buttonClicked As DialogResult = MessageBoxHelper.ShowQuestion(Me.Parent, msg, MessageBoxButtons.YesNo)
                If buttonClicked = DialogResult.Yes Then
                    Process.Start("IExplore", ctl03Connection.m_PurchaseWebPage)
                End If
            End If

        Catch ex As Exception
            ' The switch level is read from configuration, so the line below is written only when
            ' that level includes errors.
            Dim myTs As New TraceSwitch("myTraceSwitch", "Will get value from config file if it exists")

            Trace.WriteLineIf(myTs.TraceError, "Error occured in ctl07ChooseProduct.ctl07ChooseProduct_Load at " & Now().ToString() & ": " & ex.Message)
            Dim msg As String = "There was an error getting the list of products from our servers."
            msg += ControlChars.NewLine + ControlChars.NewLine
            msg += "Do you want to go to the CYVETO website to purchase this product now?"
            Dim buttonClicked As DialogResult = MessageBoxHelper.ShowQuestion(Me.Parent, msg, MessageBoxButtons.YesNo)
            If buttonClicked = DialogResult.Yes Then
                System.Diagnostics.Process.Start("IExplore", ctl03Connection.m_PurchaseWebPage)
            End If
        End Try

    End Sub

    Public Overrides Sub SaveData()
    End Sub

    Public Overrides Sub OnNext()

        For Each product As [Product] In Products
            ' Rows are matched by display name; if names repeat, the last matching product wins.
            ' SelectedItems(0) needs the selection that Valid checks for.
            If product.ProdName = lvProducts.SelectedItems(0).Text Then
                RegistrationInfo.ProductInfo = product
            End If
        Next

        ParentWizardForm.PushPage(New ctl08Payment)
    End Sub

    Public Overrides Function Valid() As Boolean
        'A product must be selected
        If Me.lvProducts.SelectedItems.Count = 0 Then
            Return False
        End If

        Return True
    End Function

#End Region

#Region " Event Handlers "

    Private Sub lblProdWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblProdWebsite.LinkClicked
        Process.Start("http://www.vendor.example/Vendor/Products/ProdCategory.aspx?CategoryID=" & Me.lblProdWebsite.Tag.ToString)
    End Sub

#End Region


#End Region

End Class
