''' <summary>
''' Shows an about dialog whose product name, platform name and version come from properties that
''' callers set before the form loads. The Load handler copies them into the title and labels, and
''' pairs the caller's version with the assembly version. It also shows an optional header bitmap,
''' read from an Images folder relative to the current directory. Load copies that bitmap so the
''' file is not held open, and the Disposed handler frees the copy. The OK button just closes the
''' form.
''' </summary>
Public NotInheritable Class AboutForm

    ''' <summary>
    ''' These defaults are shown when callers set nothing; Load reads the fields only once, so later
    ''' property changes do not update an open form.
    ''' </summary>
    Private _productName As String = "TeamQ"
    Private _platformName As String = "CX"
    Private _productVersion As String = "X.XX"
    Private _headerImage As System.Drawing.Image

    Public Property ApplicationName() As String
        Get
            Return _productName
        End Get
        Set(ByVal value As String)
            _productName = value
        End Set
    End Property
    Public Property PlatformName() As String
        Get
            Return _platformName
        End Get
        Set(ByVal value As String)
            _platformName = value
        End Set
    End Property
    Public Property ApplicationVersion() As String
        Get
            Return _productVersion
        End Get
        Set(ByVal value As String)
            _productVersion = value
        End Set
    End Property

    Private Sub AboutForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)
    End Sub

    Private Sub AboutForm_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The PictureBox still references this bitmap, so it is freed here, after the form is
        ' disposed, rather than on close.
        If _headerImage IsNot Nothing Then
            _headerImage.Dispose()
            _headerImage = Nothing
        End If
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TeamQTrace.TraceVerbose(System.Reflection.MethodInfo.GetCurrentMethod().Name)

        ' Set the title of the form.
        Me.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.Text = String.Format("About {0}", _productName)

        If System.IO.File.Exists(".\Images\AboutHdr.bmp") Then
            ' Copying into a new Bitmap and disposing the loaded image inside Using releases the
            ' file right away.
            Using fileImage As System.Drawing.Image = System.Drawing.Image.FromFile(".\Images\AboutHdr.bmp")
                _headerImage = New System.Drawing.Bitmap(fileImage)
            End Using
            Me.PictureBoxHeader.Image = _headerImage
        End If

        ' Initialize all of the text displayed on the About Box.
        If String.IsNullOrEmpty(_platformName) Then
            ' An empty or Nothing platform gives only the product name; otherwise platform "CX"
            ' and product "App" give "CX App".
            Me.LabelProductName.Text = String.Format("{0}", _productName)
        Else
            Me.LabelProductName.Text = String.Format("{0} {1}", _platformName, _productName)
        End If

        Me.LabelVersion.Text = String.Format("Version {0}  ({1})", _productVersion, My.Application.Info.Version.ToString)
        ' Doubling each ampersand stops the label from treating it as a mnemonic prefix, so a
        ' literal & is shown.
        Me.LabelCopyright.Text = My.Application.Info.Copyright.Replace("&", "&&")
        ' Matching the form colour makes the description box blend with the background set above.
        Me.TextBoxDescription.BackColor = Me.BackColor

        Me.TextBoxDescription.Text = "TeamQ® is a registered trademark of BELNETIA, Inc." +
            vbNewLine +
            vbNewLine +
            "No part of this publication may be reproduced, transmitted, transcribed, stored in a retrieval system, adapted, or translated into any language in any form by any means without the written permission of BELNETIA.  Trademarks, service marks, products names, company names or logos of BELNETIA are protected by trademark and other laws of the United States, as well as international conventions and the laws of other countries.  Other such properties that are not owned by BELNETIA may not be used without the express permission from their owners."
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
