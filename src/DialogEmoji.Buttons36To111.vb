Partial Public Class DialogEmoji
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each handler passes one character to InsertE. Any exception is discarded, so a failed insert
    ''' leaves the message unchanged and the user sees nothing. Button numbers map to codes in runs
    ''' with a fixed offset. In this first run the code is the button number plus 63647: EB_36 gives
    ''' 63683 and EB_93 gives 63740.
    ''' </summary>
    Private Sub EB_36_Click(sender As Object, e As EventArgs) Handles EB_36.Click
        ' For any code above 255, Chr reads the value as two bytes in the ANSI code page of the
        ' current culture, high byte first: 63683 = 248 × 256 + 195, so the lead byte is 248 and
        ' the trail byte is 195. On a single-byte code page Chr throws for such values, and this
        ' Catch then makes the click do nothing.
        Try
            ' Chr sits inside the Try, so an exception thrown by Chr itself is dropped the same
            ' way as one from InsertE.
            InsertE(Chr(63683))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_37: 37 + 63647 = 63684, one code above EB_36.
    ''' </summary>
    Private Sub EB_37_Click(sender As Object, e As EventArgs) Handles EB_37.Click
        Try
            InsertE(Chr(63684))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_38: 38 + 63647 = 63685.
    ''' </summary>
    Private Sub EB_38_Click(sender As Object, e As EventArgs) Handles EB_38.Click
        Try
            InsertE(Chr(63685))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_39 gives 63686. Each code is a literal, so changing the offset means editing every
    ''' handler by hand.
    ''' </summary>
    Private Sub EB_39_Click(sender As Object, e As EventArgs) Handles EB_39.Click
        Try
            InsertE(Chr(63686))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_40: 40 + 63647 = 63687.
    ''' </summary>
    Private Sub EB_40_Click(sender As Object, e As EventArgs) Handles EB_40.Click
        Try
            InsertE(Chr(63687))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_41: 63688, with lead byte 248 and trail byte 200.
    ''' </summary>
    Private Sub EB_41_Click(sender As Object, e As EventArgs) Handles EB_41.Click
        Try
            InsertE(Chr(63688))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_42: 42 + 63647 = 63689.
    ''' </summary>
    Private Sub EB_42_Click(sender As Object, e As EventArgs) Handles EB_42.Click
        Try
            InsertE(Chr(63689))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_43: 43 + 63647 = 63690.
    ''' </summary>
    Private Sub EB_43_Click(sender As Object, e As EventArgs) Handles EB_43.Click
        Try
            InsertE(Chr(63690))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_44: 44 + 63647 = 63691.
    ''' </summary>
    Private Sub EB_44_Click(sender As Object, e As EventArgs) Handles EB_44.Click
        Try
            InsertE(Chr(63691))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_45 gives 63692. Handles EB_45.Click is the only link between this code and its button, so
    ''' renaming the button means changing this clause too.
    ''' </summary>
    Private Sub EB_45_Click(sender As Object, e As EventArgs) Handles EB_45.Click
        Try
            InsertE(Chr(63692))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_46: 46 + 63647 = 63693.
    ''' </summary>
    Private Sub EB_46_Click(sender As Object, e As EventArgs) Handles EB_46.Click
        Try
            InsertE(Chr(63693))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_47: 63694. The offset carries on unchanged into EB_48.
    ''' </summary>
    Private Sub EB_47_Click(sender As Object, e As EventArgs) Handles EB_47.Click
        Try
            InsertE(Chr(63694))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' From here the offset is still 63647, so EB_48 gives 63695. Renumbering a button without
    ''' changing its code breaks that pairing.
    ''' </summary>
    Private Sub EB_48_Click(sender As Object, e As EventArgs) Handles EB_48.Click
        ' EB_48: 48 + 63647 = 63695, trail byte 207.
        Try
            InsertE(Chr(63695))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_49: 49 + 63647 = 63696.
    ''' </summary>
    Private Sub EB_49_Click(sender As Object, e As EventArgs) Handles EB_49.Click
        Try
            InsertE(Chr(63696))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_50: 50 + 63647 = 63697.
    ''' </summary>
    Private Sub EB_50_Click(sender As Object, e As EventArgs) Handles EB_50.Click
        Try
            InsertE(Chr(63697))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_51: 51 + 63647 = 63698.
    ''' </summary>
    Private Sub EB_51_Click(sender As Object, e As EventArgs) Handles EB_51.Click
        Try
            InsertE(Chr(63698))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_52: 52 + 63647 = 63699.
    ''' </summary>
    Private Sub EB_52_Click(sender As Object, e As EventArgs) Handles EB_52.Click
        Try
            InsertE(Chr(63699))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_53: 53 + 63647 = 63700.
    ''' </summary>
    Private Sub EB_53_Click(sender As Object, e As EventArgs) Handles EB_53.Click
        Try
            InsertE(Chr(63700))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_54: 54 + 63647 = 63701.
    ''' </summary>
    Private Sub EB_54_Click(sender As Object, e As EventArgs) Handles EB_54.Click
        Try
            InsertE(Chr(63701))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_55: 55 + 63647 = 63702.
    ''' </summary>
    Private Sub EB_55_Click(sender As Object, e As EventArgs) Handles EB_55.Click
        Try
            InsertE(Chr(63702))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_56: 63703, trail byte 215.
    ''' </summary>
    Private Sub EB_56_Click(sender As Object, e As EventArgs) Handles EB_56.Click
        Try
            InsertE(Chr(63703))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_57: 57 + 63647 = 63704.
    ''' </summary>
    Private Sub EB_57_Click(sender As Object, e As EventArgs) Handles EB_57.Click
        Try
            InsertE(Chr(63704))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_58: 58 + 63647 = 63705.
    ''' </summary>
    Private Sub EB_58_Click(sender As Object, e As EventArgs) Handles EB_58.Click
        Try
            InsertE(Chr(63705))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_59: 59 + 63647 = 63706.
    ''' </summary>
    Private Sub EB_59_Click(sender As Object, e As EventArgs) Handles EB_59.Click
        Try
            InsertE(Chr(63706))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_60: 60 + 63647 = 63707.
    ''' </summary>
    Private Sub EB_60_Click(sender As Object, e As EventArgs) Handles EB_60.Click
        Try
            InsertE(Chr(63707))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_61: 61 + 63647 = 63708.
    ''' </summary>
    Private Sub EB_61_Click(sender As Object, e As EventArgs) Handles EB_61.Click
        Try
            InsertE(Chr(63708))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_62: 62 + 63647 = 63709.
    ''' </summary>
    Private Sub EB_62_Click(sender As Object, e As EventArgs) Handles EB_62.Click
        Try
            InsertE(Chr(63709))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_63: 63 + 63647 = 63710.
    ''' </summary>
    Private Sub EB_63_Click(sender As Object, e As EventArgs) Handles EB_63.Click
        Try
            InsertE(Chr(63710))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_64: 64 + 63647 = 63711.
    ''' </summary>
    Private Sub EB_64_Click(sender As Object, e As EventArgs) Handles EB_64.Click
        Try
            InsertE(Chr(63711))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_65: 63712, trail byte 224.
    ''' </summary>
    Private Sub EB_65_Click(sender As Object, e As EventArgs) Handles EB_65.Click
        Try
            InsertE(Chr(63712))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_66: 66 + 63647 = 63713.
    ''' </summary>
    Private Sub EB_66_Click(sender As Object, e As EventArgs) Handles EB_66.Click
        Try
            InsertE(Chr(63713))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_67: 67 + 63647 = 63714.
    ''' </summary>
    Private Sub EB_67_Click(sender As Object, e As EventArgs) Handles EB_67.Click
        Try
            InsertE(Chr(63714))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_68: 68 + 63647 = 63715.
    ''' </summary>
    Private Sub EB_68_Click(sender As Object, e As EventArgs) Handles EB_68.Click
        Try
            InsertE(Chr(63715))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_69: 69 + 63647 = 63716.
    ''' </summary>
    Private Sub EB_69_Click(sender As Object, e As EventArgs) Handles EB_69.Click
        Try
            InsertE(Chr(63716))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_70: 70 + 63647 = 63717.
    ''' </summary>
    Private Sub EB_70_Click(sender As Object, e As EventArgs) Handles EB_70.Click
        Try
            InsertE(Chr(63717))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_71: 71 + 63647 = 63718.
    ''' </summary>
    Private Sub EB_71_Click(sender As Object, e As EventArgs) Handles EB_71.Click
        Try
            InsertE(Chr(63718))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_72: 72 + 63647 = 63719.
    ''' </summary>
    Private Sub EB_72_Click(sender As Object, e As EventArgs) Handles EB_72.Click
        Try
            InsertE(Chr(63719))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_73: 63720, trail byte 232.
    ''' </summary>
    Private Sub EB_73_Click(sender As Object, e As EventArgs) Handles EB_73.Click
        Try
            InsertE(Chr(63720))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_74: 74 + 63647 = 63721.
    ''' </summary>
    Private Sub EB_74_Click(sender As Object, e As EventArgs) Handles EB_74.Click
        Try
            InsertE(Chr(63721))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_75: 75 + 63647 = 63722.
    ''' </summary>
    Private Sub EB_75_Click(sender As Object, e As EventArgs) Handles EB_75.Click
        Try
            InsertE(Chr(63722))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_76: 76 + 63647 = 63723.
    ''' </summary>
    Private Sub EB_76_Click(sender As Object, e As EventArgs) Handles EB_76.Click
        Try
            InsertE(Chr(63723))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_77: 77 + 63647 = 63724.
    ''' </summary>
    Private Sub EB_77_Click(sender As Object, e As EventArgs) Handles EB_77.Click
        Try
            InsertE(Chr(63724))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_78: 78 + 63647 = 63725.
    ''' </summary>
    Private Sub EB_78_Click(sender As Object, e As EventArgs) Handles EB_78.Click
        Try
            InsertE(Chr(63725))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_79: 79 + 63647 = 63726.
    ''' </summary>
    Private Sub EB_79_Click(sender As Object, e As EventArgs) Handles EB_79.Click
        Try
            InsertE(Chr(63726))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_80: 80 + 63647 = 63727.
    ''' </summary>
    Private Sub EB_80_Click(sender As Object, e As EventArgs) Handles EB_80.Click
        Try
            InsertE(Chr(63727))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_81: 63728, trail byte 240.
    ''' </summary>
    Private Sub EB_81_Click(sender As Object, e As EventArgs) Handles EB_81.Click
        Try
            InsertE(Chr(63728))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_82: 82 + 63647 = 63729.
    ''' </summary>
    Private Sub EB_82_Click(sender As Object, e As EventArgs) Handles EB_82.Click
        Try
            InsertE(Chr(63729))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_83: 83 + 63647 = 63730.
    ''' </summary>
    Private Sub EB_83_Click(sender As Object, e As EventArgs) Handles EB_83.Click
        Try
            InsertE(Chr(63730))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_84: 84 + 63647 = 63731.
    ''' </summary>
    Private Sub EB_84_Click(sender As Object, e As EventArgs) Handles EB_84.Click
        Try
            InsertE(Chr(63731))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_85: 85 + 63647 = 63732.
    ''' </summary>
    Private Sub EB_85_Click(sender As Object, e As EventArgs) Handles EB_85.Click
        Try
            InsertE(Chr(63732))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_86: 86 + 63647 = 63733.
    ''' </summary>
    Private Sub EB_86_Click(sender As Object, e As EventArgs) Handles EB_86.Click
        Try
            InsertE(Chr(63733))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_87: 87 + 63647 = 63734.
    ''' </summary>
    Private Sub EB_87_Click(sender As Object, e As EventArgs) Handles EB_87.Click
        Try
            InsertE(Chr(63734))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_88: 88 + 63647 = 63735.
    ''' </summary>
    Private Sub EB_88_Click(sender As Object, e As EventArgs) Handles EB_88.Click
        Try
            InsertE(Chr(63735))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_89: 89 + 63647 = 63736.
    ''' </summary>
    Private Sub EB_89_Click(sender As Object, e As EventArgs) Handles EB_89.Click
        Try
            InsertE(Chr(63736))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_90: 90 + 63647 = 63737.
    ''' </summary>
    Private Sub EB_90_Click(sender As Object, e As EventArgs) Handles EB_90.Click
        Try
            InsertE(Chr(63737))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_91: 91 + 63647 = 63738.
    ''' </summary>
    Private Sub EB_91_Click(sender As Object, e As EventArgs) Handles EB_91.Click
        Try
            InsertE(Chr(63738))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_92: 92 + 63647 = 63739.
    ''' </summary>
    Private Sub EB_92_Click(sender As Object, e As EventArgs) Handles EB_92.Click
        Try
            InsertE(Chr(63739))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_93: 63740 splits into lead byte 248 and trail byte 252 (63740 - 63488).
    ''' </summary>
    Private Sub EB_93_Click(sender As Object, e As EventArgs) Handles EB_93.Click
        Try
            InsertE(Chr(63740))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The codes jump here. EB_93 ends at 63740 and EB_94 starts at 63808, so the offset becomes
    ''' 63714 (94 + 63714 = 63808). It stays there up to EB_103 with 63817. Any table or loop that
    ''' rebuilds these handlers has to keep this gap.
    ''' </summary>
    Private Sub EB_94_Click(sender As Object, e As EventArgs) Handles EB_94.Click
        ' 63808 splits into lead byte 249 and trail byte 64 (249 × 256 = 63744), so across the gap
        ' the lead byte rises by one.
        Try
            InsertE(Chr(63808))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_95: 95 + 63714 = 63809.
    ''' </summary>
    Private Sub EB_95_Click(sender As Object, e As EventArgs) Handles EB_95.Click
        Try
            InsertE(Chr(63809))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_96: 96 + 63714 = 63810.
    ''' </summary>
    Private Sub EB_96_Click(sender As Object, e As EventArgs) Handles EB_96.Click
        Try
            InsertE(Chr(63810))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_97: 97 + 63714 = 63811.
    ''' </summary>
    Private Sub EB_97_Click(sender As Object, e As EventArgs) Handles EB_97.Click
        Try
            InsertE(Chr(63811))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_98: 98 + 63714 = 63812.
    ''' </summary>
    Private Sub EB_98_Click(sender As Object, e As EventArgs) Handles EB_98.Click
        Try
            InsertE(Chr(63812))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_99: 99 + 63714 = 63813.
    ''' </summary>
    Private Sub EB_99_Click(sender As Object, e As EventArgs) Handles EB_99.Click
        Try
            InsertE(Chr(63813))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_100: 100 + 63714 = 63814. Three-digit button numbers follow the same rule.
    ''' </summary>
    Private Sub EB_100_Click(sender As Object, e As EventArgs) Handles EB_100.Click
        Try
            InsertE(Chr(63814))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_101: 101 + 63714 = 63815.
    ''' </summary>
    Private Sub EB_101_Click(sender As Object, e As EventArgs) Handles EB_101.Click
        Try
            InsertE(Chr(63815))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_102: 102 + 63714 = 63816.
    ''' </summary>
    Private Sub EB_102_Click(sender As Object, e As EventArgs) Handles EB_102.Click
        Try
            InsertE(Chr(63816))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_103: 63817, lead byte 249 and trail byte 73, which closes the second run.
    ''' </summary>
    Private Sub EB_103_Click(sender As Object, e As EventArgs) Handles EB_103.Click
        Try
            InsertE(Chr(63817))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A second jump. EB_103 uses 63817 and EB_104 uses 63858, so the offset becomes 63754 (104 +
    ''' 63754 = 63858). The run continues by one per button to EB_111 with 63865.
    ''' </summary>
    Private Sub EB_104_Click(sender As Object, e As EventArgs) Handles EB_104.Click
        ' 63858 has lead byte 249 and trail byte 114, and sits 41 codes above EB_103's 63817.
        Try
            InsertE(Chr(63858))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_105: 105 + 63754 = 63859.
    ''' </summary>
    Private Sub EB_105_Click(sender As Object, e As EventArgs) Handles EB_105.Click
        Try
            InsertE(Chr(63859))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_106: 106 + 63754 = 63860.
    ''' </summary>
    Private Sub EB_106_Click(sender As Object, e As EventArgs) Handles EB_106.Click
        Try
            InsertE(Chr(63860))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_107: 107 + 63754 = 63861.
    ''' </summary>
    Private Sub EB_107_Click(sender As Object, e As EventArgs) Handles EB_107.Click
        Try
            InsertE(Chr(63861))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_108: 108 + 63754 = 63862.
    ''' </summary>
    Private Sub EB_108_Click(sender As Object, e As EventArgs) Handles EB_108.Click
        Try
            InsertE(Chr(63862))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_109: 109 + 63754 = 63863.
    ''' </summary>
    Private Sub EB_109_Click(sender As Object, e As EventArgs) Handles EB_109.Click
        Try
            InsertE(Chr(63863))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_110: 110 + 63754 = 63864.
    ''' </summary>
    Private Sub EB_110_Click(sender As Object, e As EventArgs) Handles EB_110.Click
        Try
            InsertE(Chr(63864))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' EB_111: 111 + 63754 = 63865, the last button handled here. A new button needs its own
    ''' handler and its own code.
    ''' </summary>
    Private Sub EB_111_Click(sender As Object, e As EventArgs) Handles EB_111.Click
        Try
            InsertE(Chr(63865))
        Catch ex As Exception
        End Try
    End Sub

End Class
