Imports ObredexCariForms.Forms
Imports System.Data.SqlClient
Imports ObredexCommon.Obredex
Imports ObredexCariForms.IK.ObredexCommon.Data.TTech
Imports ObredexCommon.Baglanti
Imports ObredexCommon.FileOperation
Imports ObredexCommon.IslemForms
Imports ObredexCommon.NumericControlManager
Imports DevExpress.XtraEditors.Controls
Imports ObredexCommon.Obredex.Editors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDemirbas
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method in this partial class declared with Handles btnYeni.ItemClick
    ''' attach automatically, and assigning a new item to the field moves those handlers from the
    ''' old item to the new one.
    ''' </summary>
    Friend WithEvents btnYeni As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnKapat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnListe As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Friend scope makes this ribbon button reachable from anywhere in the assembly, not only from
    ''' the form.
    ''' </summary>
    Friend WithEvents btnYazdir As DevExpress.XtraBars.BarButtonItem

End Class
