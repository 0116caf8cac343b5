Imports Jallavik.Framework
Imports Jallavik.Framework.Localisation

Partial Public Class frmIns
    Inherits System.Windows.Forms.Form

    Private Sub priTrans1()
        Try
            Dim objClient As New clTranslatorBing
            Dim Locale As String = String.Empty

            Dim Adr As DataSet = Jallavik.Framework.App.BaseApp.Current.LocaleDataSet
            Dim row As DataRow

            ' Rows.Find needs the table's primary key, and CInt throws on a non-numeric ID; either
            ' failure ends in the Catch below.
            row = Adr.Tables(txtTableName.Text).Rows.Find(CInt(txtID.Text))

            ' si ya existe un cliente Obtener Informacion desde la base
            If Not row Is Nothing Then

                Dim colValue As String = String.Empty


                For Each objColumn As DataColumn In Adr.Tables(txtTableName.Text).Columns

                    If objColumn.ColumnName = "Locale" Then Locale = row.Item("Locale").ToString

                    ' InStr is 1-based and returns 0 when absent, so only columns whose name
                    ' contains "Campo" are queued.
                    If Not row.IsNull(objColumn) And InStr(objColumn.ColumnName, "Campo") > 0 Then

                        colValue = row(objColumn).ToString

                        ' Any value containing "rtf" is skipped, including plain text that merely
                        ' contains those letters, so formatted texts are never sent and stay
                        ' untranslated.
                        If InStr(colValue, "rtf") <= 0 Then
                            ' Each queued text is read back later by GetWord with the same string.
                            objClient.SetWord(colValue)
                        End If

                        colValue = String.Empty
                    End If

                Next

                ' Llamado a la ventana de traductor
                Dim frmTranslatorDialog As New frmTranslator(objClient)
                With frmTranslatorDialog
                    ' Pasar parametros por defecto a la ventana
                    .LocaleIN = Locale  ' local por defecto
                    .LocaleINEnabled = False    ' evitar que el usuario cambie el local origen y deje las traducciones en desface

                    If .ShowDialog() = DialogResult.OK Then
                        ' translate between Locales 
                        Dim LocaleIn As String = .LocaleOUT
                        ' Decides whether Rows.Add runs, because the row found in the loop below
                        ' already belongs to the table.
                        Dim bAlreadyExist As Boolean = False
                        Dim rowWord As DataRow = Nothing

                        ' Buscar si ya tiene una traduccion el diccionario para el word buscado
                        For Each fRow As DataRow In Adr.Tables(txtTableName.Text).Rows
                            'comparo los validadores (Campos únicos)
                            If fRow("IDReport") = row("IDReport") And fRow("Locale") = LocaleIn Then
                                rowWord = fRow
                                bAlreadyExist = True
                                Exit For
                            End If
                        Next

                        ' sino pudo encontrar una palabra existente en el diccionario crear uno nuevo
                        If rowWord Is Nothing Then
                            ' The new row stays detached while its columns are filled, and is
                            ' attached only after the loop.
                            rowWord = Adr.Tables(txtTableName.Text).NewRow
                        End If

                        ' recorrer las columnas de la tabla para intercambiar los valores
                        For Each objColumn As DataColumn In Adr.Tables(txtTableName.Text).Columns

                            ' ID is never copied, so the target row does not take the source row's
                            ' key.
                            If objColumn.ColumnName = "Locale" Then
                                rowWord("Locale") = LocaleIn ' Actualizar la nueva traduccion
                            ElseIf objColumn.ColumnName <> "ID" AndAlso Not row.IsNull(objColumn) Then
                                ' obtener la traduccion existente para el texto
                                If objColumn.ColumnName.Contains("Campo") Then

                                    colValue = row(objColumn).ToString

                                    ' Si todavia no existe traduccion para la columna
                                    If InStr(colValue, "rtf") <= 0 AndAlso rowWord.IsNull(objColumn) Then
                                        rowWord(objColumn) = objClient.GetWord(colValue)
                                    End If

                                    colValue = String.Empty

                                Else
                                    ' Non-text columns are copied unchanged from the source row.
                                    rowWord(objColumn) = row(objColumn)
                                End If
                            End If

                        Next

                        ' Crear fila que contenga el nuevo Locale
                        If Not bAlreadyExist Then Adr.Tables(txtTableName.Text).Rows.Add(rowWord)

                    End If
                End With
            End If
            ' Only the local reference is dropped; the shared LocaleDataSet keeps every row added
            ' above.
            Adr = Nothing
        Catch ex As Exception
            ' Any failure is logged and shown; rows already changed or added before it stay in the
            ' dataset.
            Jallavik.Framework.App.BaseApp.Current.GlobalLogger.Append(ex)
            Jallavik.Framework.App.BaseApp.Current.EventMan.Generate(ex)
            Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
        End Try
    End Sub
    Private Sub priTrans2()
        Try
            ' instanciar cliente de la api
            Dim objClient As New clTranslatorBing
            Dim LocaleIn As String = txtLocale.Text
            Dim colValue As String = String.Empty
            Dim LocaleOut As String

            Dim Locale As DataSet = Jallavik.Framework.App.BaseApp.Current.LocaleDataSet
            ' Doubling single quotes keeps the filter valid, e.g. a locale o'x becomes 'o''x'. The
            ' ID sort makes new rows follow source ID order, and the array is a snapshot, so rows
            ' added below do not join the second loop.
            Dim rows As DataRow() = Locale.Tables(txtTableName.Text).Select(" Locale = '" & LocaleIn.Replace("'", "''") & "' " _
                                      , "ID ASC")


            For Each rowSearch As DataRow In rows

                ' tengo que tener las fila del lenguaje origen que ya existe
                If rowSearch.Item("Locale").ToString = LocaleIn Then

                    ' Traducir  solo los work y columns de la fila donde se encuentre el LocaleIn
                    For Each objColumn As DataColumn In Locale.Tables(txtTableName.Text).Columns

                        If Not rowSearch.IsNull(objColumn) And InStr(objColumn.ColumnName, "Campo") > 0 Then

                            colValue = rowSearch(objColumn).ToString

                            If InStr(colValue, "rtf") <= 0 Then
                                objClient.SetWord(colValue)
                            End If
                            colValue = String.Empty
                        End If

                    Next
                End If

            Next

            ' Llamado a la ventana de traductor
            Dim frmTranslatorDialog As New frmTranslator(objClient)

            With frmTranslatorDialog
                ' Pasar parametros por defecto a la ventana
                .LocaleIN = LocaleIn  ' local por defecto
                .LocaleINEnabled = False    ' evitar que el usuario cambie el local origen y deje las traducciones en desface

                If .ShowDialog() = DialogResult.OK Then
                    ' translate between Locales 
                    LocaleOut = .LocaleOUT

                    For Each rowSearch As DataRow In rows

                        ' tengo que tener las fila del lenguaje origen que ya existe
                        If rowSearch.Item("Locale").ToString = LocaleIn Then

                            ' A new row is always created for each source row; unlike priTrans1,
                            ' existing rows of LocaleOut are not looked up.
                            Dim rowWord As DataRow = Locale.Tables(txtTableName.Text).NewRow

                            ' traducir solo las columnas y los valores de la fila donde exista la traduccion al LocaleIn
                            For Each objColumn As DataColumn In Locale.Tables(txtTableName.Text).Columns

                                If objColumn.ColumnName = "Locale" Then
                                    rowWord("Locale") = LocaleOut ' nuevo valor traducido de columnas al LocaleOut
                                ElseIf objColumn.ColumnName <> "ID" AndAlso Not rowSearch.IsNull(objColumn) Then
                                    ' obtener la traduccion existente para el texto
                                    If InStr(objColumn.ColumnName, "Campo") > 0 Then

                                        colValue = rowSearch(objColumn).ToString

                                        ' Formatted texts are left null in the new row.
                                        If InStr(colValue, "rtf") <= 0 Then

                                            rowWord(objColumn) = objClient.GetWord(colValue)

                                        End If

                                        colValue = String.Empty

                                    Else
                                        ' si no es el capo comentario que esta en otro idioma lo igualamos
                                        rowWord(objColumn) = rowSearch(objColumn)

                                    End If

                                End If

                            Next

                            Locale.Tables(txtTableName.Text).Rows.Add(rowWord)

                        End If

                    Next
                End If
            End With
            Locale = Nothing
        Catch ex As Exception
            Jallavik.Framework.App.BaseApp.Current.GlobalLogger.Append(ex)
            Jallavik.Framework.App.BaseApp.Current.EventMan.Generate(ex)
            Jallavik.Framework.App.BaseApp.Current.EventMan.Display()
        End Try
    End Sub

    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' The toolbars are forced visible on every tab change.
        rtf330.VisibleToolbar = True
        rtf360.VisibleToolbar = True
        rtf390.VisibleToolbar = True
        rtf410.VisibleToolbar = True
        rtf420.VisibleToolbar = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Assigning Text shows the stored value, including any RTF markup, as plain text.
        rtf330.Text = Campo330TextBox.Text
        rtf360.Text = Campo360TextBox.Text
        rtf390.Text = Campo390TextBox.Text
        rtf410.Text = Campo410TextBox.Text
        rtf420.Text = Campo420TextBox.Text
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The text boxes are filled before EndEdit so the commit carries the current editor
        ' contents to the bound row.
        Campo330TextBox.Text = rtf330.Rtf
        Campo360TextBox.Text = rtf360.Rtf
        Campo390TextBox.Text = rtf390.Rtf
        Campo410TextBox.Text = rtf410.Rtf
        Campo420TextBox.Text = rtf420.Rtf

        AdrLocaleReportBindingSource.EndEdit()

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The stored text is loaded back as formatted RTF.
        rtf330.Rtf = Campo330TextBox.Text
        rtf360.Rtf = Campo360TextBox.Text
        rtf390.Rtf = Campo390TextBox.Text
        rtf410.Rtf = Campo410TextBox.Text
        rtf420.Rtf = Campo420TextBox.Text
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim frm As New Framework.UI.EasyRender.frmEasyRenderEditor(Framework.App.BaseApp.Current.ThemeMan)
        ' The editor is modeless and owned by this form, so this code does not wait for it to
        ' close.
        frm.Show(Me)

    End Sub

End Class
