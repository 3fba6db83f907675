' Saves the checked state of the form's option controls to an XML file named Option.xml, inside a
' Settings folder under the path held in カレントディレクトリ. SaveOptions first makes sure the folder
' exists. It then sets up XmlWriterSettings and streams one element per control under a single PIC
' root. Each value is the control's Checked flag turned into text, so the file holds only "True"
' or "False" strings. Errors in either stage are shown in message boxes and handled inside the
' method, so the caller never sees an exception.
Option Strict On

Imports System.Xml
Imports System.Text

Namespace PICProg4U
    Partial Public Class Main
        Inherits System.Windows.Forms.Form

#Region "旧バージョン関係"

#Region "オプション"

#End Region

#Region "設定値の保存"

        ''' <summary>
        ''' Reads nothing from disk; it takes a snapshot of the current Checked values at call time,
        ''' so later changes to the controls are saved only if this method is called again.
        ''' </summary>
        Private Sub SaveOptions()
            ' These settings only take effect because they are passed to XmlWriter.Create below,
            ' so they must be filled in before that call.
            Dim settings As New XmlWriterSettings()
            Dim Filename As String

            'フォルダを作成
            Try
                ' The path is built by plain string concatenation, with no separator added. The
                ' result is only a folder under カレントディレクトリ if that value ends with a path
                ' separator, e.g. "C:\App\" gives "C:\App\.\Settings", which resolves to
                ' C:\App\Settings.
                If My.Computer.FileSystem.DirectoryExists(カレントディレクトリ + ".\Settings") = False Then
                    My.Computer.FileSystem.CreateDirectory(カレントディレクトリ + ".\Settings")
                End If
            Catch ex As Exception
                ' Returning here skips the whole write, because XmlWriter.Create would also fail
                ' on a missing folder; the existing Option.xml, if any, is left unchanged.
                MsgBox("オプション保存用フォルダの作成に失敗しました！")
                Return
            End Try

            ' Four-space indentation puts each option on its own line, so the file can be read and
            ' edited by hand; UTF-8 sets the encoding the writer declares and uses.
            With settings
                .Indent = True
                .IndentChars = ("    ")
                .Encoding = Encoding.UTF8
            End With

            ' This uses the same base and folder as the check above, so the file lands in the
            ' folder that was just made sure to exist.
            Filename = カレントディレクトリ + ".\Settings\Option.xml"
            Try
                ' A single Boolean is reused for every control; each value is read and written
                ' right away, so no earlier value carries over.
                Dim FC As Boolean
                ' Creating the writer on a file name replaces any existing Option.xml, so every
                ' save rewrites the full set of options rather than merging with older contents.
                Dim writer As System.Xml.XmlWriter = XmlWriter.Create(Filename, settings)
                ' The comment is written before the root element, so it sits at document level
                ' ahead of PIC.
                writer.WriteComment("Option")
                ' Every option below becomes a child of this one root element, which keeps the
                ' document well formed with a single root.
                writer.WriteStartElement("PIC")

                ' CStr on a Boolean gives "True" or "False"; a reader of this file has to parse
                ' those same strings back.
                FC = OptionEraseChip.Checked
                writer.WriteElementString("EraseChip", CStr(FC))

                FC = OptionEraseProgram.Checked
                writer.WriteElementString("EraseProgram", CStr(FC))

                FC = OptionEraseData.Checked
                writer.WriteElementString("EraseData", CStr(FC))

                FC = OptionEraseConfig.Checked
                writer.WriteElementString("EraseConfig", CStr(FC))

                FC = OptionEraseUserID.Checked
                writer.WriteElementString("EraseUserID", CStr(FC))

                FC = OptionEraseOsccal.Checked
                writer.WriteElementString("EraseOsccal", CStr(FC))


                ' This run of elements records the write-related controls, using the same
                ' one-element-per-control pattern as the erase group above.
                FC = OptionWriteProgram.Checked
                writer.WriteElementString("WriteProgram", CStr(FC))

                FC = OptionWriteData.Checked
                writer.WriteElementString("WriteData", CStr(FC))

                FC = OptionWriteConfig.Checked
                writer.WriteElementString("WriteConfig", CStr(FC))

                FC = OptionWriteUserID.Checked
                writer.WriteElementString("WriteUserID", CStr(FC))

                FC = OptionEraseBeforeWrite.Checked
                writer.WriteElementString("EraseBeforeWrite", CStr(FC))

                FC = OptionGenerateUserID.Checked
                writer.WriteElementString("GenerateUserID", CStr(FC))


                ' Verification controls follow; the element order here is the order in which they
                ' appear in the file.
                FC = OptionVerifyProgram.Checked
                writer.WriteElementString("VerifyProgram", CStr(FC))

                FC = OptionVerifyData.Checked
                writer.WriteElementString("VerifyData", CStr(FC))

                FC = OptionVerifyConfig.Checked
                writer.WriteElementString("VerifyConfig", CStr(FC))

                FC = OptionVerifyUserID.Checked
                writer.WriteElementString("VerifyUserID", CStr(FC))

                FC = OptionVerifyDuringWrite.Checked
                writer.WriteElementString("VerifyDuringWrite", CStr(FC))

                FC = OptionVerifyAfterWrite.Checked
                writer.WriteElementString("VerifyAfterWrite", CStr(FC))

                FC = OptionShowVisual.Checked
                writer.WriteElementString("ShowVisual", CStr(FC))

                ' From here on, the Option24 controls are stored under names with a leading
                ' underscore, so, for example, "_EraseBeforeWrite" stays separate from the
                ' unprefixed "EraseBeforeWrite" written earlier.
                FC = Option24EraseAll.Checked
                writer.WriteElementString("_EraseAll", CStr(FC))

                FC = Option24EraseCodeAll.Checked
                writer.WriteElementString("_EraseCodeAll", CStr(FC))

                FC = Option24EraseCodePartial.Checked
                writer.WriteElementString("_EraseCodePartial", CStr(FC))

                FC = Option24EraseBS.Checked
                writer.WriteElementString("_EraseBS", CStr(FC))

                FC = Option24EraseSS.Checked
                writer.WriteElementString("_EraseSS", CStr(FC))

                FC = Option24EraseGS.Checked
                writer.WriteElementString("_EraseGS", CStr(FC))

                ' Both members of each Erase/NotErase pair are saved as separate flags rather than
                ' as one choice, so a reader gets each control's own state.
                FC = Option24NotEraseCode.Checked
                writer.WriteElementString("_NotEraseCode", CStr(FC))


                FC = Option24EraseCFG.Checked
                writer.WriteElementString("_EraseCFG", CStr(FC))

                FC = Option24NotEraseCFG.Checked
                writer.WriteElementString("_NotEraseCFG", CStr(FC))

                FC = Option24ErasePE.Checked
                writer.WriteElementString("_ErasePE", CStr(FC))

                FC = Option24NotErasePE.Checked
                writer.WriteElementString("_NotErasePE", CStr(FC))

                FC = Option24EraseUnitID.Checked
                writer.WriteElementString("_EraseUnitID", CStr(FC))

                FC = Option24NotEraseUnitID.Checked
                writer.WriteElementString("_NotEraseUnitID", CStr(FC))

                FC = Option24EraseEEAll.Checked
                writer.WriteElementString("_EraseEEAll", CStr(FC))

                FC = Option24EraseEEPartial.Checked
                writer.WriteElementString("_EraseEEPartial", CStr(FC))

                FC = Option24EraseEEBS.Checked
                writer.WriteElementString("_EraseEEBS", CStr(FC))

                FC = Option24EraseEESS.Checked
                writer.WriteElementString("_EraseEESS", CStr(FC))

                FC = Option24EraseEEGS.Checked
                writer.WriteElementString("_EraseEEGS", CStr(FC))

                FC = Option24NotEraseEE.Checked
                writer.WriteElementString("_NotEraseEE", CStr(FC))

                ' The write group for the Option24 controls repeats the structure of the erase
                ' group: code ranges, then CFG, PE, UnitID and EE, each followed by its "Not"
                ' counterpart.
                FC = Option24WriteAll.Checked
                writer.WriteElementString("_WriteAll", CStr(FC))

                FC = Option24WriteSkip.Checked
                writer.WriteElementString("_WriteSkip", CStr(FC))

                FC = Option24EraseBeforeWrite.Checked
                writer.WriteElementString("_EraseBeforeWrite", CStr(FC))

                FC = Option24WriteCodeAll.Checked
                writer.WriteElementString("_WriteCodeAll", CStr(FC))

                FC = Option24WriteCodePartial.Checked
                writer.WriteElementString("_WriteCodePartial", CStr(FC))

                FC = Option24WriteBS.Checked
                writer.WriteElementString("_WriteBS", CStr(FC))

                FC = Option24WriteSS.Checked
                writer.WriteElementString("_WriteSS", CStr(FC))

                FC = Option24WriteGS.Checked
                writer.WriteElementString("_WriteGS", CStr(FC))

                FC = Option24NotWriteCode.Checked
                writer.WriteElementString("_NotWriteCode", CStr(FC))


                FC = Option24WriteCFG.Checked
                writer.WriteElementString("_WriteCFG", CStr(FC))

                FC = Option24NotWriteCFG.Checked
                writer.WriteElementString("_NotWriteCFG", CStr(FC))

                FC = Option24WritePE.Checked
                writer.WriteElementString("_WritePE", CStr(FC))

                FC = Option24NotWritePE.Checked
                writer.WriteElementString("_NotWritePE", CStr(FC))

                FC = Option24WriteUnitID.Checked
                writer.WriteElementString("_WriteUnitID", CStr(FC))

                FC = Option24NotWriteUnitID.Checked
                writer.WriteElementString("_NotWriteUnitID", CStr(FC))

                FC = Option24WriteEEAll.Checked
                writer.WriteElementString("_WriteEEAll", CStr(FC))

                FC = Option24WriteEEPartial.Checked
                writer.WriteElementString("_WriteEEPartial", CStr(FC))

                FC = Option24WriteEEBS.Checked
                writer.WriteElementString("_WriteEEBS", CStr(FC))

                FC = Option24WriteEESS.Checked
                writer.WriteElementString("_WriteEESS", CStr(FC))

                FC = Option24WriteEEGS.Checked
                writer.WriteElementString("_WriteEEGS", CStr(FC))

                FC = Option24NotWriteEE.Checked
                writer.WriteElementString("_NotWriteEE", CStr(FC))

                ' The verify group follows the same layout as the write group, so the element
                ' names line up across the three groups except for the action word.
                FC = Option24VerifyAll.Checked
                writer.WriteElementString("_VerifyAll", CStr(FC))

                FC = Option24ColoredCell.Checked
                writer.WriteElementString("_ColoredCell", CStr(FC))

                FC = Option24VerifyCodeAll.Checked
                writer.WriteElementString("_VerifyCodeAll", CStr(FC))

                FC = Option24VerifyCodePartial.Checked
                writer.WriteElementString("_VerifyCodePartial", CStr(FC))

                FC = Option24VerifyBS.Checked
                writer.WriteElementString("_VerifyBS", CStr(FC))

                FC = Option24VerifySS.Checked
                writer.WriteElementString("_VerifySS", CStr(FC))

                FC = Option24VerifyGS.Checked
                writer.WriteElementString("_VerifyGS", CStr(FC))

                FC = Option24NotVerifyCode.Checked
                writer.WriteElementString("_NotVerifyCode", CStr(FC))


                FC = Option24VerifyCFG.Checked
                writer.WriteElementString("_VerifyCFG", CStr(FC))

                FC = Option24NotVerifyCFG.Checked
                writer.WriteElementString("_NotVerifyCFG", CStr(FC))

                FC = Option24VerifyPE.Checked
                writer.WriteElementString("_VerifyPE", CStr(FC))

                FC = Option24NotVerifyPE.Checked
                writer.WriteElementString("_NotVerifyPE", CStr(FC))

                FC = Option24VerifyUnitID.Checked
                writer.WriteElementString("_VerifyUnitID", CStr(FC))

                FC = Option24NotVerifyUnitID.Checked
                writer.WriteElementString("_NotVerifyUnitID", CStr(FC))

                FC = Option24VerifyEEAll.Checked
                writer.WriteElementString("_VerifyEEAll", CStr(FC))

                FC = Option24VerifyEEPartial.Checked
                writer.WriteElementString("_VerifyEEPartial", CStr(FC))

                FC = Option24VerifyEEBS.Checked
                writer.WriteElementString("_VerifyEEBS", CStr(FC))

                FC = Option24VerifyEESS.Checked
                writer.WriteElementString("_VerifyEESS", CStr(FC))

                FC = Option24VerifyEEGS.Checked
                writer.WriteElementString("_VerifyEEGS", CStr(FC))

                FC = Option24NotVerifyEE.Checked
                writer.WriteElementString("_NotVerifyEE", CStr(FC))

                FC = Option24DeviceID.Checked
                writer.WriteElementString("_DeviceID", CStr(FC))

                FC = Option24NotConfirmDeviceID.Checked
                writer.WriteElementString("_NotConfirmDeviceID", CStr(FC))

                ' These two names carry a double underscore, which keeps them distinct from the
                ' single-underscore Option24 names and from the unprefixed names.
                FC = Option24_EICSP.Checked
                writer.WriteElementString("__EICSP", CStr(FC))

                FC = Option24_ICSP.Checked
                writer.WriteElementString("__ICSP", CStr(FC))


                FC = Option24WarningBeforeEraseCP.Checked
                writer.WriteElementString("_WarningBeforeEraseCP", CStr(FC))

                FC = Option24ForceEraseCP.Checked
                writer.WriteElementString("_ForceEraseCP", CStr(FC))

                FC = Option24EraseBeforeWrite.Checked
                writer.WriteElementString("_EraseBeforeWrite", CStr(FC))

                FC = Option24VerifyAfterWrite.Checked
                writer.WriteElementString("_VerifyAfterWrite", CStr(FC))

                FC = Option24ColoredCell.Checked
                writer.WriteElementString("_ShowVisual", CStr(FC))

                ' This closes the PIC root opened at the start; the elements above only form a
                ' complete document once this end tag is written.
                writer.WriteEndElement()
                ' Close flushes buffered output and releases the file; the file on disk is not
                ' complete until this has run.
                writer.Close()
            Catch ex As Exception
                ' The first box gives a short notice and the second shows the full exception text;
                ' the exception is not rethrown, so the caller carries on as if the save had
                ' finished.
                MsgBox("オプションの保存に失敗しました！")
                MsgBox(ex.ToString)
            End Try
        End Sub

#End Region

#End Region

    End Class

End Namespace
