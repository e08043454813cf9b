Partial Class DialogEmoji
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogEmoji))
        ToolTip1 = New ToolTip(components)
        EB_175 = New Button()
        EB_174 = New Button()
        EB_173 = New Button()
        EB_172 = New Button()
        EB_171 = New Button()
        EB_170 = New Button()
        EB_169 = New Button()
        EB_168 = New Button()
        EB_167 = New Button()
        EB_166 = New Button()
        EB_165 = New Button()
        EB_164 = New Button()
        EB_163 = New Button()
        EB_162 = New Button()
        EB_161 = New Button()
        EB_160 = New Button()
        EB_159 = New Button()
        EB_158 = New Button()
        EB_157 = New Button()
        EB_156 = New Button()
        EB_155 = New Button()
        EB_154 = New Button()
        EB_153 = New Button()
        EB_152 = New Button()
        EB_151 = New Button()
        EB_150 = New Button()
        EB_149 = New Button()
        EB_148 = New Button()
        EB_147 = New Button()
        EB_146 = New Button()
        EB_145 = New Button()
        EB_144 = New Button()
        EB_143 = New Button()
        EB_142 = New Button()
        EB_141 = New Button()
        EB_140 = New Button()
        EB_139 = New Button()
        EB_138 = New Button()
        EB_137 = New Button()
        EB_136 = New Button()
        EB_135 = New Button()
        EB_134 = New Button()
        EB_133 = New Button()
        EB_132 = New Button()
        EB_131 = New Button()
        EB_130 = New Button()
        EB_129 = New Button()
        EB_128 = New Button()
        EB_127 = New Button()
        EB_126 = New Button()
        EB_125 = New Button()
        EB_124 = New Button()
        EB_123 = New Button()
        EB_122 = New Button()
        EB_121 = New Button()
        EB_120 = New Button()
        EB_119 = New Button()
        EB_118 = New Button()
        EB_117 = New Button()
        EB_116 = New Button()
        EB_115 = New Button()
        EB_114 = New Button()
        EB_113 = New Button()
        EB_112 = New Button()
        EB_111 = New Button()
        EB_110 = New Button()
        EB_109 = New Button()
        EB_108 = New Button()
        EB_107 = New Button()
        EB_106 = New Button()
        EB_105 = New Button()
        EB_104 = New Button()
        EB_103 = New Button()
        EB_102 = New Button()
        EB_101 = New Button()
        EB_100 = New Button()
        EB_99 = New Button()
        EB_98 = New Button()
        EB_97 = New Button()
        EB_96 = New Button()
        EB_95 = New Button()
        EB_94 = New Button()
        EB_93 = New Button()
        EB_92 = New Button()
        EB_91 = New Button()
        EB_90 = New Button()
        EB_89 = New Button()
        EB_88 = New Button()
        EB_87 = New Button()
        EB_86 = New Button()
        EB_85 = New Button()
        EB_84 = New Button()
        EB_83 = New Button()
        EB_82 = New Button()
        EB_81 = New Button()
        EB_80 = New Button()
        EB_79 = New Button()
        EB_78 = New Button()
        EB_77 = New Button()
        EB_76 = New Button()
        EB_75 = New Button()
        EB_74 = New Button()
        EB_73 = New Button()
        EB_72 = New Button()
        EB_71 = New Button()
        EB_70 = New Button()
        EB_69 = New Button()
        EB_68 = New Button()
        EB_67 = New Button()
        EB_66 = New Button()
        EB_65 = New Button()
        EB_64 = New Button()
        EB_63 = New Button()
        EB_62 = New Button()
        EB_61 = New Button()
        EB_60 = New Button()
        EB_59 = New Button()
        EB_58 = New Button()
        EB_57 = New Button()
        EB_56 = New Button()
        EB_55 = New Button()
        EB_54 = New Button()
        EB_53 = New Button()
        EB_52 = New Button()
        EB_51 = New Button()
        EB_50 = New Button()
        EB_49 = New Button()
        EB_48 = New Button()
        EB_47 = New Button()
        EB_46 = New Button()
        EB_45 = New Button()
        EB_44 = New Button()
        EB_43 = New Button()
        EB_42 = New Button()
        EB_41 = New Button()
        EB_40 = New Button()
        EB_39 = New Button()
        EB_38 = New Button()
        EB_37 = New Button()
        EB_36 = New Button()
        EB_35 = New Button()
        EB_34 = New Button()
        EB_33 = New Button()
        EB_32 = New Button()
        EB_31 = New Button()
        EB_30 = New Button()
        EB_29 = New Button()
        EB_28 = New Button()
        EB_27 = New Button()
        EB_26 = New Button()
        EB_25 = New Button()
        EB_24 = New Button()
        EB_23 = New Button()
        EB_22 = New Button()
        EB_21 = New Button()
        EB_20 = New Button()
        EB_19 = New Button()
        EB_18 = New Button()
        EB_17 = New Button()
        EB_16 = New Button()
        EB_15 = New Button()
        EB_14 = New Button()
        EB_13 = New Button()
        EB_12 = New Button()
        EB_11 = New Button()
        EB_10 = New Button()
        EB_9 = New Button()
        EB_8 = New Button()
        EB_7 = New Button()
        EB_6 = New Button()
        EB_5 = New Button()
        EB_4 = New Button()
        EB_3 = New Button()
        EB_2 = New Button()
        EB_1 = New Button()
        EB_0 = New Button()
        Close_Button = New Button()
        Emoji_Label1 = New Label()
        Label1 = New Label()
        Label2 = New Label()
        SuspendLayout()
        ' 
        ' EB_175
        ' 
        EB_175.FlatStyle = FlatStyle.Popup
        EB_175.Image = My.Resources.Resources.e176
        EB_175.Location = New Point(605, 386)
        EB_175.Name = "EB_175"
        EB_175.Size = New Size(33, 30)
        EB_175.TabIndex = 176
        ToolTip1.SetToolTip(EB_175, "時計")
        EB_175.UseVisualStyleBackColor = True
        ' 
        ' EB_174
        ' 
        EB_174.FlatStyle = FlatStyle.Popup
        EB_174.Image = My.Resources.Resources.e175
        EB_174.Location = New Point(566, 386)
        EB_174.Name = "EB_174"
        EB_174.Size = New Size(33, 30)
        EB_174.TabIndex = 175
        ToolTip1.SetToolTip(EB_174, "end")
        EB_174.UseVisualStyleBackColor = True
        ' 
        ' EB_173
        ' 
        EB_173.FlatStyle = FlatStyle.Popup
        EB_173.Image = My.Resources.Resources.e174
        EB_173.Location = New Point(527, 386)
        EB_173.Name = "EB_173"
        EB_173.Size = New Size(33, 30)
        EB_173.TabIndex = 174
        ToolTip1.SetToolTip(EB_173, "on")
        EB_173.UseVisualStyleBackColor = True
        ' 
        ' EB_172
        ' 
        EB_172.FlatStyle = FlatStyle.Popup
        EB_172.Image = My.Resources.Resources.e173
        EB_172.Location = New Point(488, 386)
        EB_172.Name = "EB_172"
        EB_172.Size = New Size(33, 30)
        EB_172.TabIndex = 173
        ToolTip1.SetToolTip(EB_172, "soon")
        EB_172.UseVisualStyleBackColor = True
        ' 
        ' EB_171
        ' 
        EB_171.FlatStyle = FlatStyle.Popup
        EB_171.Image = My.Resources.Resources.e172
        EB_171.Location = New Point(449, 386)
        EB_171.Name = "EB_171"
        EB_171.Size = New Size(33, 30)
        EB_171.TabIndex = 172
        ToolTip1.SetToolTip(EB_171, "夜")
        EB_171.UseVisualStyleBackColor = True
        ' 
        ' EB_170
        ' 
        EB_170.FlatStyle = FlatStyle.Popup
        EB_170.Image = My.Resources.Resources.e171
        EB_170.Location = New Point(410, 386)
        EB_170.Name = "EB_170"
        EB_170.Size = New Size(33, 30)
        EB_170.TabIndex = 171
        ToolTip1.SetToolTip(EB_170, "いす")
        EB_170.UseVisualStyleBackColor = True
        ' 
        ' EB_169
        ' 
        EB_169.FlatStyle = FlatStyle.Popup
        EB_169.Image = My.Resources.Resources.e170
        EB_169.Location = New Point(372, 386)
        EB_169.Name = "EB_169"
        EB_169.Size = New Size(33, 30)
        EB_169.TabIndex = 170
        ToolTip1.SetToolTip(EB_169, "人影")
        EB_169.UseVisualStyleBackColor = True
        ' 
        ' EB_168
        ' 
        EB_168.FlatStyle = FlatStyle.Popup
        EB_168.Image = My.Resources.Resources.e169
        EB_168.Location = New Point(333, 386)
        EB_168.Name = "EB_168"
        EB_168.Size = New Size(33, 30)
        EB_168.TabIndex = 169
        ToolTip1.SetToolTip(EB_168, "ペン")
        EB_168.UseVisualStyleBackColor = True
        ' 
        ' EB_167
        ' 
        EB_167.FlatStyle = FlatStyle.Popup
        EB_167.Image = My.Resources.Resources.e168
        EB_167.Location = New Point(294, 386)
        EB_167.Name = "EB_167"
        EB_167.Size = New Size(33, 30)
        EB_167.TabIndex = 168
        ToolTip1.SetToolTip(EB_167, "ふくろ")
        EB_167.UseVisualStyleBackColor = True
        ' 
        ' EB_166
        ' 
        EB_166.FlatStyle = FlatStyle.Popup
        EB_166.Image = My.Resources.Resources.e167
        EB_166.Location = New Point(255, 386)
        EB_166.Name = "EB_166"
        EB_166.Size = New Size(33, 30)
        EB_166.TabIndex = 167
        ToolTip1.SetToolTip(EB_166, "カチンコ")
        EB_166.UseVisualStyleBackColor = True
        ' 
        ' EB_165
        ' 
        EB_165.FlatStyle = FlatStyle.Popup
        EB_165.Image = My.Resources.Resources.e166
        EB_165.Location = New Point(216, 386)
        EB_165.Name = "EB_165"
        EB_165.Size = New Size(33, 30)
        EB_165.TabIndex = 166
        ToolTip1.SetToolTip(EB_165, "ー(長音記号２)")
        EB_165.UseVisualStyleBackColor = True
        ' 
        ' EB_164
        ' 
        EB_164.FlatStyle = FlatStyle.Popup
        EB_164.Image = My.Resources.Resources.e165
        EB_164.Location = New Point(177, 386)
        EB_164.Name = "EB_164"
        EB_164.Size = New Size(33, 30)
        EB_164.TabIndex = 165
        ToolTip1.SetToolTip(EB_164, "ー(長音記号１)")
        EB_164.UseVisualStyleBackColor = True
        ' 
        ' EB_163
        ' 
        EB_163.FlatStyle = FlatStyle.Popup
        EB_163.Image = My.Resources.Resources.e164
        EB_163.Location = New Point(138, 386)
        EB_163.Name = "EB_163"
        EB_163.Size = New Size(33, 30)
        EB_163.TabIndex = 164
        ToolTip1.SetToolTip(EB_163, "ダッシュ(走り出すさま)")
        EB_163.UseVisualStyleBackColor = True
        ' 
        ' EB_162
        ' 
        EB_162.FlatStyle = FlatStyle.Popup
        EB_162.Image = My.Resources.Resources.e163
        EB_162.Location = New Point(99, 386)
        EB_162.Name = "EB_162"
        EB_162.Size = New Size(33, 30)
        EB_162.TabIndex = 163
        ToolTip1.SetToolTip(EB_162, "たらーっ(汗)")
        EB_162.UseVisualStyleBackColor = True
        ' 
        ' EB_161
        ' 
        EB_161.FlatStyle = FlatStyle.Popup
        EB_161.Image = My.Resources.Resources.e162
        EB_161.Location = New Point(60, 386)
        EB_161.Name = "EB_161"
        EB_161.Size = New Size(33, 30)
        EB_161.TabIndex = 162
        ToolTip1.SetToolTip(EB_161, "あせあせ(飛び散る汗)")
        EB_161.UseVisualStyleBackColor = True
        ' 
        ' EB_160
        ' 
        EB_160.FlatStyle = FlatStyle.Popup
        EB_160.Image = My.Resources.Resources.e161
        EB_160.Location = New Point(21, 386)
        EB_160.Name = "EB_160"
        EB_160.Size = New Size(33, 30)
        EB_160.TabIndex = 161
        ToolTip1.SetToolTip(EB_160, "どんっ(衝撃)")
        EB_160.UseVisualStyleBackColor = True
        ' 
        ' EB_159
        ' 
        EB_159.FlatStyle = FlatStyle.Popup
        EB_159.Image = My.Resources.Resources.e160
        EB_159.Location = New Point(605, 350)
        EB_159.Name = "EB_159"
        EB_159.Size = New Size(33, 30)
        EB_159.TabIndex = 160
        ToolTip1.SetToolTip(EB_159, "exclamation×2")
        EB_159.UseVisualStyleBackColor = True
        ' 
        ' EB_158
        ' 
        EB_158.FlatStyle = FlatStyle.Popup
        EB_158.Image = My.Resources.Resources.e159
        EB_158.Location = New Point(566, 350)
        EB_158.Name = "EB_158"
        EB_158.Size = New Size(33, 30)
        EB_158.TabIndex = 159
        ToolTip1.SetToolTip(EB_158, "exclamation&question")
        EB_158.UseVisualStyleBackColor = True
        ' 
        ' EB_157
        ' 
        EB_157.FlatStyle = FlatStyle.Popup
        EB_157.Image = My.Resources.Resources.e158
        EB_157.Location = New Point(527, 350)
        EB_157.Name = "EB_157"
        EB_157.Size = New Size(33, 30)
        EB_157.TabIndex = 158
        ToolTip1.SetToolTip(EB_157, "exclamation")
        EB_157.UseVisualStyleBackColor = True
        ' 
        ' EB_156
        ' 
        EB_156.FlatStyle = FlatStyle.Popup
        EB_156.Image = My.Resources.Resources.e157
        EB_156.Location = New Point(488, 350)
        EB_156.Name = "EB_156"
        EB_156.Size = New Size(33, 30)
        EB_156.TabIndex = 157
        ToolTip1.SetToolTip(EB_156, "眠い(睡眠)")
        EB_156.UseVisualStyleBackColor = True
        ' 
        ' EB_155
        ' 
        EB_155.FlatStyle = FlatStyle.Popup
        EB_155.Image = My.Resources.Resources.e156
        EB_155.Location = New Point(449, 350)
        EB_155.Name = "EB_155"
        EB_155.Size = New Size(33, 30)
        EB_155.TabIndex = 156
        ToolTip1.SetToolTip(EB_155, "バッド(下向き矢印)")
        EB_155.UseVisualStyleBackColor = True
        ' 
        ' EB_154
        ' 
        EB_154.FlatStyle = FlatStyle.Popup
        EB_154.Image = My.Resources.Resources.e155
        EB_154.Location = New Point(410, 350)
        EB_154.Name = "EB_154"
        EB_154.Size = New Size(33, 30)
        EB_154.TabIndex = 155
        ToolTip1.SetToolTip(EB_154, "ムード")
        EB_154.UseVisualStyleBackColor = True
        ' 
        ' EB_153
        ' 
        EB_153.FlatStyle = FlatStyle.Popup
        EB_153.Image = My.Resources.Resources.e154
        EB_153.Location = New Point(372, 350)
        EB_153.Name = "EB_153"
        EB_153.Size = New Size(33, 30)
        EB_153.TabIndex = 154
        ToolTip1.SetToolTip(EB_153, "爆弾")
        EB_153.UseVisualStyleBackColor = True
        ' 
        ' EB_152
        ' 
        EB_152.FlatStyle = FlatStyle.Popup
        EB_152.Image = My.Resources.Resources.e153
        EB_152.Location = New Point(333, 350)
        EB_152.Name = "EB_152"
        EB_152.Size = New Size(33, 30)
        EB_152.TabIndex = 153
        ToolTip1.SetToolTip(EB_152, "パンチ")
        EB_152.UseVisualStyleBackColor = True
        ' 
        ' EB_151
        ' 
        EB_151.FlatStyle = FlatStyle.Popup
        EB_151.Image = My.Resources.Resources.e152
        EB_151.Location = New Point(294, 350)
        EB_151.Name = "EB_151"
        EB_151.Size = New Size(33, 30)
        EB_151.TabIndex = 152
        ToolTip1.SetToolTip(EB_151, "むかっ(怒り)")
        EB_151.UseVisualStyleBackColor = True
        ' 
        ' EB_150
        ' 
        EB_150.FlatStyle = FlatStyle.Popup
        EB_150.Image = My.Resources.Resources.e151
        EB_150.Location = New Point(255, 350)
        EB_150.Name = "EB_150"
        EB_150.Size = New Size(33, 30)
        EB_150.TabIndex = 151
        ToolTip1.SetToolTip(EB_150, "ひらめき")
        EB_150.UseVisualStyleBackColor = True
        ' 
        ' EB_149
        ' 
        EB_149.FlatStyle = FlatStyle.Popup
        EB_149.Image = My.Resources.Resources.e150
        EB_149.Location = New Point(216, 350)
        EB_149.Name = "EB_149"
        EB_149.Size = New Size(33, 30)
        EB_149.TabIndex = 150
        ToolTip1.SetToolTip(EB_149, "ぴかぴか(新しい)")
        EB_149.UseVisualStyleBackColor = True
        ' 
        ' EB_148
        ' 
        EB_148.FlatStyle = FlatStyle.Popup
        EB_148.Image = My.Resources.Resources.e149
        EB_148.Location = New Point(177, 350)
        EB_148.Name = "EB_148"
        EB_148.Size = New Size(33, 30)
        EB_148.TabIndex = 149
        ToolTip1.SetToolTip(EB_148, "キスマーク")
        EB_148.UseVisualStyleBackColor = True
        ' 
        ' EB_147
        ' 
        EB_147.FlatStyle = FlatStyle.Popup
        EB_147.Image = My.Resources.Resources.e148
        EB_147.Location = New Point(138, 350)
        EB_147.Name = "EB_147"
        EB_147.Size = New Size(33, 30)
        EB_147.TabIndex = 148
        ToolTip1.SetToolTip(EB_147, "かわいい")
        EB_147.UseVisualStyleBackColor = True
        ' 
        ' EB_146
        ' 
        EB_146.FlatStyle = FlatStyle.Popup
        EB_146.Image = My.Resources.Resources.e147
        EB_146.Location = New Point(99, 350)
        EB_146.Name = "EB_146"
        EB_146.Size = New Size(33, 30)
        EB_146.TabIndex = 147
        ToolTip1.SetToolTip(EB_146, "いい気分(温泉)")
        EB_146.UseVisualStyleBackColor = True
        ' 
        ' EB_145
        ' 
        EB_145.FlatStyle = FlatStyle.Popup
        EB_145.Image = My.Resources.Resources.e146
        EB_145.Location = New Point(60, 350)
        EB_145.Name = "EB_145"
        EB_145.Size = New Size(33, 30)
        EB_145.TabIndex = 146
        ToolTip1.SetToolTip(EB_145, "るんるん")
        EB_145.UseVisualStyleBackColor = True
        ' 
        ' EB_144
        ' 
        EB_144.FlatStyle = FlatStyle.Popup
        EB_144.Image = My.Resources.Resources.e145
        EB_144.Location = New Point(21, 350)
        EB_144.Name = "EB_144"
        EB_144.Size = New Size(33, 30)
        EB_144.TabIndex = 145
        ToolTip1.SetToolTip(EB_144, "グッド(上向き矢印)")
        EB_144.UseVisualStyleBackColor = True
        ' 
        ' EB_143
        ' 
        EB_143.FlatStyle = FlatStyle.Popup
        EB_143.Image = My.Resources.Resources.e144
        EB_143.Location = New Point(605, 314)
        EB_143.Name = "EB_143"
        EB_143.Size = New Size(33, 30)
        EB_143.TabIndex = 144
        ToolTip1.SetToolTip(EB_143, "ふらふら")
        EB_143.UseVisualStyleBackColor = True
        ' 
        ' EB_142
        ' 
        EB_142.FlatStyle = FlatStyle.Popup
        EB_142.Image = My.Resources.Resources.e143
        EB_142.Location = New Point(566, 314)
        EB_142.Name = "EB_142"
        EB_142.Size = New Size(33, 30)
        EB_142.TabIndex = 143
        ToolTip1.SetToolTip(EB_142, "もうやだ～(悲しい顔)")
        EB_142.UseVisualStyleBackColor = True
        ' 
        ' EB_141
        ' 
        EB_141.FlatStyle = FlatStyle.Popup
        EB_141.Image = My.Resources.Resources.e142
        EB_141.Location = New Point(527, 314)
        EB_141.Name = "EB_141"
        EB_141.Size = New Size(33, 30)
        EB_141.TabIndex = 142
        ToolTip1.SetToolTip(EB_141, "がく～(落胆した顔)")
        EB_141.UseVisualStyleBackColor = True
        ' 
        ' EB_140
        ' 
        EB_140.FlatStyle = FlatStyle.Popup
        EB_140.Image = My.Resources.Resources.e141
        EB_140.Location = New Point(488, 314)
        EB_140.Name = "EB_140"
        EB_140.Size = New Size(33, 30)
        EB_140.TabIndex = 141
        ToolTip1.SetToolTip(EB_140, "ちっ(怒った顔)")
        EB_140.UseVisualStyleBackColor = True
        ' 
        ' EB_139
        ' 
        EB_139.FlatStyle = FlatStyle.Popup
        EB_139.Image = My.Resources.Resources.e140
        EB_139.Location = New Point(449, 314)
        EB_139.Name = "EB_139"
        EB_139.Size = New Size(33, 30)
        EB_139.TabIndex = 140
        ToolTip1.SetToolTip(EB_139, "わーい(嬉しい顔)")
        EB_139.UseVisualStyleBackColor = True
        ' 
        ' EB_138
        ' 
        EB_138.FlatStyle = FlatStyle.Popup
        EB_138.Image = My.Resources.Resources.e139
        EB_138.Location = New Point(410, 314)
        EB_138.Name = "EB_138"
        EB_138.Size = New Size(33, 30)
        EB_138.TabIndex = 139
        ToolTip1.SetToolTip(EB_138, "ハートたち(複数ハート)")
        EB_138.UseVisualStyleBackColor = True
        ' 
        ' EB_137
        ' 
        EB_137.FlatStyle = FlatStyle.Popup
        EB_137.Image = My.Resources.Resources.e138
        EB_137.Location = New Point(372, 314)
        EB_137.Name = "EB_137"
        EB_137.Size = New Size(33, 30)
        EB_137.TabIndex = 138
        ToolTip1.SetToolTip(EB_137, "失恋")
        EB_137.UseVisualStyleBackColor = True
        ' 
        ' EB_136
        ' 
        EB_136.FlatStyle = FlatStyle.Popup
        EB_136.Image = My.Resources.Resources.e137
        EB_136.Location = New Point(333, 314)
        EB_136.Name = "EB_136"
        EB_136.Size = New Size(33, 30)
        EB_136.TabIndex = 137
        ToolTip1.SetToolTip(EB_136, "揺れるハート")
        EB_136.UseVisualStyleBackColor = True
        ' 
        ' EB_135
        ' 
        EB_135.FlatStyle = FlatStyle.Popup
        EB_135.Image = My.Resources.Resources.e136
        EB_135.Location = New Point(294, 314)
        EB_135.Name = "EB_135"
        EB_135.Size = New Size(33, 30)
        EB_135.TabIndex = 136
        ToolTip1.SetToolTip(EB_135, "黒ハート")
        EB_135.UseVisualStyleBackColor = True
        ' 
        ' EB_134
        ' 
        EB_134.FlatStyle = FlatStyle.Popup
        EB_134.Image = My.Resources.Resources.e135
        EB_134.Location = New Point(255, 314)
        EB_134.Name = "EB_134"
        EB_134.Size = New Size(33, 30)
        EB_134.TabIndex = 135
        ToolTip1.SetToolTip(EB_134, "決定")
        EB_134.UseVisualStyleBackColor = True
        ' 
        ' EB_133
        ' 
        EB_133.FlatStyle = FlatStyle.Popup
        EB_133.Image = My.Resources.Resources.e134
        EB_133.Location = New Point(216, 314)
        EB_133.Name = "EB_133"
        EB_133.Size = New Size(33, 30)
        EB_133.TabIndex = 134
        ToolTip1.SetToolTip(EB_133, "0")
        EB_133.UseVisualStyleBackColor = True
        ' 
        ' EB_132
        ' 
        EB_132.FlatStyle = FlatStyle.Popup
        EB_132.Image = My.Resources.Resources.e133
        EB_132.Location = New Point(177, 314)
        EB_132.Name = "EB_132"
        EB_132.Size = New Size(33, 30)
        EB_132.TabIndex = 133
        ToolTip1.SetToolTip(EB_132, "9")
        EB_132.UseVisualStyleBackColor = True
        ' 
        ' EB_131
        ' 
        EB_131.FlatStyle = FlatStyle.Popup
        EB_131.Image = My.Resources.Resources.e132
        EB_131.Location = New Point(138, 314)
        EB_131.Name = "EB_131"
        EB_131.Size = New Size(33, 30)
        EB_131.TabIndex = 132
        ToolTip1.SetToolTip(EB_131, "8")
        EB_131.UseVisualStyleBackColor = True
        ' 
        ' EB_130
        ' 
        EB_130.FlatStyle = FlatStyle.Popup
        EB_130.Image = My.Resources.Resources.e131
        EB_130.Location = New Point(99, 314)
        EB_130.Name = "EB_130"
        EB_130.Size = New Size(33, 30)
        EB_130.TabIndex = 131
        ToolTip1.SetToolTip(EB_130, "7")
        EB_130.UseVisualStyleBackColor = True
        ' 
        ' EB_129
        ' 
        EB_129.FlatStyle = FlatStyle.Popup
        EB_129.Image = My.Resources.Resources.e130
        EB_129.Location = New Point(60, 314)
        EB_129.Name = "EB_129"
        EB_129.Size = New Size(33, 30)
        EB_129.TabIndex = 130
        ToolTip1.SetToolTip(EB_129, "6")
        EB_129.UseVisualStyleBackColor = True
        ' 
        ' EB_128
        ' 
        EB_128.FlatStyle = FlatStyle.Popup
        EB_128.Image = My.Resources.Resources.e129
        EB_128.Location = New Point(21, 314)
        EB_128.Name = "EB_128"
        EB_128.Size = New Size(33, 30)
        EB_128.TabIndex = 129
        ToolTip1.SetToolTip(EB_128, "5")
        EB_128.UseVisualStyleBackColor = True
        ' 
        ' EB_127
        ' 
        EB_127.FlatStyle = FlatStyle.Popup
        EB_127.Image = My.Resources.Resources.e128
        EB_127.Location = New Point(605, 278)
        EB_127.Name = "EB_127"
        EB_127.Size = New Size(33, 30)
        EB_127.TabIndex = 128
        ToolTip1.SetToolTip(EB_127, "4")
        EB_127.UseVisualStyleBackColor = True
        ' 
        ' EB_126
        ' 
        EB_126.FlatStyle = FlatStyle.Popup
        EB_126.Image = My.Resources.Resources.e127
        EB_126.Location = New Point(566, 278)
        EB_126.Name = "EB_126"
        EB_126.Size = New Size(33, 30)
        EB_126.TabIndex = 127
        ToolTip1.SetToolTip(EB_126, "3")
        EB_126.UseVisualStyleBackColor = True
        ' 
        ' EB_125
        ' 
        EB_125.FlatStyle = FlatStyle.Popup
        EB_125.Image = My.Resources.Resources.e126
        EB_125.Location = New Point(527, 278)
        EB_125.Name = "EB_125"
        EB_125.Size = New Size(33, 30)
        EB_125.TabIndex = 126
        ToolTip1.SetToolTip(EB_125, "2")
        EB_125.UseVisualStyleBackColor = True
        ' 
        ' EB_124
        ' 
        EB_124.FlatStyle = FlatStyle.Popup
        EB_124.Image = My.Resources.Resources.e125
        EB_124.Location = New Point(488, 278)
        EB_124.Name = "EB_124"
        EB_124.Size = New Size(33, 30)
        EB_124.TabIndex = 125
        ToolTip1.SetToolTip(EB_124, "1")
        EB_124.UseVisualStyleBackColor = True
        ' 
        ' EB_123
        ' 
        EB_123.FlatStyle = FlatStyle.Popup
        EB_123.Image = My.Resources.Resources.e124
        EB_123.Location = New Point(449, 278)
        EB_123.Name = "EB_123"
        EB_123.Size = New Size(33, 30)
        EB_123.TabIndex = 124
        ToolTip1.SetToolTip(EB_123, "モバQ")
        EB_123.UseVisualStyleBackColor = True
        ' 
        ' EB_122
        ' 
        EB_122.FlatStyle = FlatStyle.Popup
        EB_122.Image = My.Resources.Resources.e123
        EB_122.Location = New Point(410, 278)
        EB_122.Name = "EB_122"
        EB_122.Size = New Size(33, 30)
        EB_122.TabIndex = 123
        ToolTip1.SetToolTip(EB_122, "シャープダイヤル")
        EB_122.UseVisualStyleBackColor = True
        ' 
        ' EB_121
        ' 
        EB_121.FlatStyle = FlatStyle.Popup
        EB_121.Image = My.Resources.Resources.e122
        EB_121.Location = New Point(372, 278)
        EB_121.Name = "EB_121"
        EB_121.Size = New Size(33, 30)
        EB_121.TabIndex = 122
        ToolTip1.SetToolTip(EB_121, "フリーダイヤル")
        EB_121.UseVisualStyleBackColor = True
        ' 
        ' EB_120
        ' 
        EB_120.FlatStyle = FlatStyle.Popup
        EB_120.Image = My.Resources.Resources.e121
        EB_120.Location = New Point(333, 278)
        EB_120.Name = "EB_120"
        EB_120.Size = New Size(33, 30)
        EB_120.TabIndex = 121
        ToolTip1.SetToolTip(EB_120, "位置情報")
        EB_120.UseVisualStyleBackColor = True
        ' 
        ' EB_119
        ' 
        EB_119.FlatStyle = FlatStyle.Popup
        EB_119.Image = My.Resources.Resources.e120
        EB_119.Location = New Point(294, 278)
        EB_119.Name = "EB_119"
        EB_119.Size = New Size(33, 30)
        EB_119.TabIndex = 120
        ToolTip1.SetToolTip(EB_119, "NEW")
        EB_119.UseVisualStyleBackColor = True
        ' 
        ' EB_118
        ' 
        EB_118.FlatStyle = FlatStyle.Popup
        EB_118.Image = My.Resources.Resources.e119
        EB_118.Location = New Point(255, 278)
        EB_118.Name = "EB_118"
        EB_118.Size = New Size(33, 30)
        EB_118.TabIndex = 119
        ToolTip1.SetToolTip(EB_118, "サーチ(調べる)")
        EB_118.UseVisualStyleBackColor = True
        ' 
        ' EB_117
        ' 
        EB_117.FlatStyle = FlatStyle.Popup
        EB_117.Image = My.Resources.Resources.e118
        EB_117.Location = New Point(216, 278)
        EB_117.Name = "EB_117"
        EB_117.Size = New Size(33, 30)
        EB_117.TabIndex = 118
        ToolTip1.SetToolTip(EB_117, "クリア")
        EB_117.UseVisualStyleBackColor = True
        ' 
        ' EB_116
        ' 
        EB_116.FlatStyle = FlatStyle.Popup
        EB_116.Image = My.Resources.Resources.e117
        EB_116.Location = New Point(177, 278)
        EB_116.Name = "EB_116"
        EB_116.Size = New Size(33, 30)
        EB_116.TabIndex = 117
        ToolTip1.SetToolTip(EB_116, "次項有")
        EB_116.UseVisualStyleBackColor = True
        ' 
        ' EB_115
        ' 
        EB_115.FlatStyle = FlatStyle.Popup
        EB_115.Image = My.Resources.Resources.e116
        EB_115.Location = New Point(138, 278)
        EB_115.Name = "EB_115"
        EB_115.Size = New Size(33, 30)
        EB_115.TabIndex = 116
        ToolTip1.SetToolTip(EB_115, "パスワード")
        EB_115.UseVisualStyleBackColor = True
        ' 
        ' EB_114
        ' 
        EB_114.FlatStyle = FlatStyle.Popup
        EB_114.Image = My.Resources.Resources.e115
        EB_114.Location = New Point(99, 278)
        EB_114.Name = "EB_114"
        EB_114.Size = New Size(33, 30)
        EB_114.TabIndex = 115
        ToolTip1.SetToolTip(EB_114, "ID")
        EB_114.UseVisualStyleBackColor = True
        ' 
        ' EB_113
        ' 
        EB_113.FlatStyle = FlatStyle.Popup
        EB_113.Image = My.Resources.Resources.e114
        EB_113.Location = New Point(60, 278)
        EB_113.Name = "EB_113"
        EB_113.Size = New Size(33, 30)
        EB_113.TabIndex = 114
        ToolTip1.SetToolTip(EB_113, "無料")
        EB_113.UseVisualStyleBackColor = True
        ' 
        ' EB_112
        ' 
        EB_112.FlatStyle = FlatStyle.Popup
        EB_112.Image = My.Resources.Resources.e113
        EB_112.Location = New Point(21, 278)
        EB_112.Name = "EB_112"
        EB_112.Size = New Size(33, 30)
        EB_112.TabIndex = 113
        ToolTip1.SetToolTip(EB_112, "有料")
        EB_112.UseVisualStyleBackColor = True
        ' 
        ' EB_111
        ' 
        EB_111.FlatStyle = FlatStyle.Popup
        EB_111.Image = My.Resources.Resources.e112
        EB_111.Location = New Point(605, 242)
        EB_111.Name = "EB_111"
        EB_111.Size = New Size(33, 30)
        EB_111.TabIndex = 112
        ToolTip1.SetToolTip(EB_111, "ドコモポイント")
        EB_111.UseVisualStyleBackColor = True
        ' 
        ' EB_110
        ' 
        EB_110.FlatStyle = FlatStyle.Popup
        EB_110.Image = My.Resources.Resources.e111
        EB_110.Location = New Point(566, 242)
        EB_110.Name = "EB_110"
        EB_110.Size = New Size(33, 30)
        EB_110.TabIndex = 111
        ToolTip1.SetToolTip(EB_110, "ドコモ提供")
        EB_110.UseVisualStyleBackColor = True
        ' 
        ' EB_109
        ' 
        EB_109.FlatStyle = FlatStyle.Popup
        EB_109.Image = My.Resources.Resources.e110
        EB_109.Location = New Point(527, 242)
        EB_109.Name = "EB_109"
        EB_109.Size = New Size(33, 30)
        EB_109.TabIndex = 110
        ToolTip1.SetToolTip(EB_109, "メール")
        EB_109.UseVisualStyleBackColor = True
        ' 
        ' EB_108
        ' 
        EB_108.FlatStyle = FlatStyle.Popup
        EB_108.Image = My.Resources.Resources.e109
        EB_108.Location = New Point(488, 242)
        EB_108.Name = "EB_108"
        EB_108.Size = New Size(33, 30)
        EB_108.TabIndex = 109
        ToolTip1.SetToolTip(EB_108, "iモード(枠付き)")
        EB_108.UseVisualStyleBackColor = True
        ' 
        ' EB_107
        ' 
        EB_107.FlatStyle = FlatStyle.Popup
        EB_107.Image = My.Resources.Resources.e108
        EB_107.Location = New Point(449, 242)
        EB_107.Name = "EB_107"
        EB_107.Size = New Size(33, 30)
        EB_107.TabIndex = 108
        ToolTip1.SetToolTip(EB_107, "iモード")
        EB_107.UseVisualStyleBackColor = True
        ' 
        ' EB_106
        ' 
        EB_106.FlatStyle = FlatStyle.Popup
        EB_106.Image = My.Resources.Resources.e107
        EB_106.Location = New Point(410, 242)
        EB_106.Name = "EB_106"
        EB_106.Size = New Size(33, 30)
        EB_106.TabIndex = 107
        ToolTip1.SetToolTip(EB_106, "fax to")
        EB_106.UseVisualStyleBackColor = True
        ' 
        ' EB_105
        ' 
        EB_105.FlatStyle = FlatStyle.Popup
        EB_105.Image = My.Resources.Resources.e106
        EB_105.Location = New Point(372, 242)
        EB_105.Name = "EB_105"
        EB_105.Size = New Size(33, 30)
        EB_105.TabIndex = 106
        ToolTip1.SetToolTip(EB_105, "mail to")
        EB_105.UseVisualStyleBackColor = True
        ' 
        ' EB_104
        ' 
        EB_104.FlatStyle = FlatStyle.Popup
        EB_104.Image = My.Resources.Resources.e105
        EB_104.Location = New Point(333, 242)
        EB_104.Name = "EB_104"
        EB_104.Size = New Size(33, 30)
        EB_104.TabIndex = 105
        ToolTip1.SetToolTip(EB_104, "phone to")
        EB_104.UseVisualStyleBackColor = True
        ' 
        ' EB_103
        ' 
        EB_103.FlatStyle = FlatStyle.Popup
        EB_103.Image = My.Resources.Resources.e104
        EB_103.Location = New Point(294, 242)
        EB_103.Name = "EB_103"
        EB_103.Size = New Size(33, 30)
        EB_103.TabIndex = 104
        ToolTip1.SetToolTip(EB_103, "左斜め下")
        EB_103.UseVisualStyleBackColor = True
        ' 
        ' EB_102
        ' 
        EB_102.FlatStyle = FlatStyle.Popup
        EB_102.Image = My.Resources.Resources.e103
        EB_102.Location = New Point(255, 242)
        EB_102.Name = "EB_102"
        EB_102.Size = New Size(33, 30)
        EB_102.TabIndex = 103
        ToolTip1.SetToolTip(EB_102, "クリスマス")
        EB_102.UseVisualStyleBackColor = True
        ' 
        ' EB_101
        ' 
        EB_101.FlatStyle = FlatStyle.Popup
        EB_101.Image = My.Resources.Resources.e102
        EB_101.Location = New Point(216, 242)
        EB_101.Name = "EB_101"
        EB_101.Size = New Size(33, 30)
        EB_101.TabIndex = 102
        ToolTip1.SetToolTip(EB_101, "リゾート")
        EB_101.UseVisualStyleBackColor = True
        ' 
        ' EB_100
        ' 
        EB_100.FlatStyle = FlatStyle.Popup
        EB_100.Image = My.Resources.Resources.e101
        EB_100.Location = New Point(177, 242)
        EB_100.Name = "EB_100"
        EB_100.Size = New Size(33, 30)
        EB_100.TabIndex = 101
        ToolTip1.SetToolTip(EB_100, "猫")
        EB_100.UseVisualStyleBackColor = True
        ' 
        ' EB_99
        ' 
        EB_99.FlatStyle = FlatStyle.Popup
        EB_99.Image = My.Resources.Resources.e100
        EB_99.Location = New Point(138, 242)
        EB_99.Name = "EB_99"
        EB_99.Size = New Size(33, 30)
        EB_99.TabIndex = 100
        ToolTip1.SetToolTip(EB_99, "犬")
        EB_99.UseVisualStyleBackColor = True
        ' 
        ' EB_98
        ' 
        EB_98.FlatStyle = FlatStyle.Popup
        EB_98.Image = My.Resources.Resources.e99
        EB_98.Location = New Point(99, 242)
        EB_98.Name = "EB_98"
        EB_98.Size = New Size(33, 30)
        EB_98.TabIndex = 99
        ToolTip1.SetToolTip(EB_98, "満月")
        EB_98.UseVisualStyleBackColor = True
        ' 
        ' EB_97
        ' 
        EB_97.FlatStyle = FlatStyle.Popup
        EB_97.Image = My.Resources.Resources.e98
        EB_97.Location = New Point(60, 242)
        EB_97.Name = "EB_97"
        EB_97.Size = New Size(33, 30)
        EB_97.TabIndex = 98
        ToolTip1.SetToolTip(EB_97, "三日月")
        EB_97.UseVisualStyleBackColor = True
        ' 
        ' EB_96
        ' 
        EB_96.FlatStyle = FlatStyle.Popup
        EB_96.Image = My.Resources.Resources.e97
        EB_96.Location = New Point(21, 242)
        EB_96.Name = "EB_96"
        EB_96.Size = New Size(33, 30)
        EB_96.TabIndex = 97
        ToolTip1.SetToolTip(EB_96, "半月")
        EB_96.UseVisualStyleBackColor = True
        ' 
        ' EB_95
        ' 
        EB_95.FlatStyle = FlatStyle.Popup
        EB_95.Image = My.Resources.Resources.e96
        EB_95.Location = New Point(605, 206)
        EB_95.Name = "EB_95"
        EB_95.Size = New Size(33, 30)
        EB_95.TabIndex = 96
        ToolTip1.SetToolTip(EB_95, "やや欠け月")
        EB_95.UseVisualStyleBackColor = True
        ' 
        ' EB_94
        ' 
        EB_94.FlatStyle = FlatStyle.Popup
        EB_94.Image = My.Resources.Resources.e95
        EB_94.Location = New Point(566, 206)
        EB_94.Name = "EB_94"
        EB_94.Size = New Size(33, 30)
        EB_94.TabIndex = 95
        ToolTip1.SetToolTip(EB_94, "新月")
        EB_94.UseVisualStyleBackColor = True
        ' 
        ' EB_93
        ' 
        EB_93.FlatStyle = FlatStyle.Popup
        EB_93.Image = My.Resources.Resources.e94
        EB_93.Location = New Point(527, 206)
        EB_93.Name = "EB_93"
        EB_93.Size = New Size(33, 30)
        EB_93.TabIndex = 94
        ToolTip1.SetToolTip(EB_93, "車椅子")
        EB_93.UseVisualStyleBackColor = True
        ' 
        ' EB_92
        ' 
        EB_92.FlatStyle = FlatStyle.Popup
        EB_92.Image = My.Resources.Resources.e93
        EB_92.Location = New Point(488, 206)
        EB_92.Name = "EB_92"
        EB_92.Size = New Size(33, 30)
        EB_92.TabIndex = 93
        ToolTip1.SetToolTip(EB_92, "眼鏡")
        EB_92.UseVisualStyleBackColor = True
        ' 
        ' EB_91
        ' 
        EB_91.FlatStyle = FlatStyle.Popup
        EB_91.Image = My.Resources.Resources.e92
        EB_91.Location = New Point(449, 206)
        EB_91.Name = "EB_91"
        EB_91.Size = New Size(33, 30)
        EB_91.TabIndex = 92
        ToolTip1.SetToolTip(EB_91, "くつ")
        EB_91.UseVisualStyleBackColor = True
        ' 
        ' EB_90
        ' 
        EB_90.FlatStyle = FlatStyle.Popup
        EB_90.Image = My.Resources.Resources.e91
        EB_90.Location = New Point(410, 206)
        EB_90.Name = "EB_90"
        EB_90.Size = New Size(33, 30)
        EB_90.TabIndex = 91
        ToolTip1.SetToolTip(EB_90, "足")
        EB_90.UseVisualStyleBackColor = True
        ' 
        ' EB_89
        ' 
        EB_89.FlatStyle = FlatStyle.Popup
        EB_89.Image = My.Resources.Resources.e90
        EB_89.Location = New Point(372, 206)
        EB_89.Name = "EB_89"
        EB_89.Size = New Size(33, 30)
        EB_89.TabIndex = 90
        ToolTip1.SetToolTip(EB_89, "左斜め上")
        EB_89.UseVisualStyleBackColor = True
        ' 
        ' EB_88
        ' 
        EB_88.FlatStyle = FlatStyle.Popup
        EB_88.Image = My.Resources.Resources.e89
        EB_88.Location = New Point(333, 206)
        EB_88.Name = "EB_88"
        EB_88.Size = New Size(33, 30)
        EB_88.TabIndex = 89
        ToolTip1.SetToolTip(EB_88, "右斜め下")
        EB_88.UseVisualStyleBackColor = True
        ' 
        ' EB_87
        ' 
        EB_87.FlatStyle = FlatStyle.Popup
        EB_87.Image = My.Resources.Resources.e88
        EB_87.Location = New Point(294, 206)
        EB_87.Name = "EB_87"
        EB_87.Size = New Size(33, 30)
        EB_87.TabIndex = 88
        ToolTip1.SetToolTip(EB_87, "手(パー)")
        EB_87.UseVisualStyleBackColor = True
        ' 
        ' EB_86
        ' 
        EB_86.FlatStyle = FlatStyle.Popup
        EB_86.Image = My.Resources.Resources.e87
        EB_86.Location = New Point(255, 206)
        EB_86.Name = "EB_86"
        EB_86.Size = New Size(33, 30)
        EB_86.TabIndex = 87
        ToolTip1.SetToolTip(EB_86, "手(チョキ)")
        EB_86.UseVisualStyleBackColor = True
        ' 
        ' EB_85
        ' 
        EB_85.FlatStyle = FlatStyle.Popup
        EB_85.Image = My.Resources.Resources.e86
        EB_85.Location = New Point(216, 206)
        EB_85.Name = "EB_85"
        EB_85.Size = New Size(33, 30)
        EB_85.TabIndex = 86
        ToolTip1.SetToolTip(EB_85, "手(グー)")
        EB_85.UseVisualStyleBackColor = True
        ' 
        ' EB_84
        ' 
        EB_84.FlatStyle = FlatStyle.Popup
        EB_84.Image = My.Resources.Resources.e85
        EB_84.Location = New Point(177, 206)
        EB_84.Name = "EB_84"
        EB_84.Size = New Size(33, 30)
        EB_84.TabIndex = 85
        ToolTip1.SetToolTip(EB_84, "耳")
        EB_84.UseVisualStyleBackColor = True
        ' 
        ' EB_83
        ' 
        EB_83.FlatStyle = FlatStyle.Popup
        EB_83.Image = My.Resources.Resources.e84
        EB_83.Location = New Point(138, 206)
        EB_83.Name = "EB_83"
        EB_83.Size = New Size(33, 30)
        EB_83.TabIndex = 84
        ToolTip1.SetToolTip(EB_83, "目")
        EB_83.UseVisualStyleBackColor = True
        ' 
        ' EB_82
        ' 
        EB_82.FlatStyle = FlatStyle.Popup
        EB_82.Image = My.Resources.Resources.e83
        EB_82.Location = New Point(99, 206)
        EB_82.Name = "EB_82"
        EB_82.Size = New Size(33, 30)
        EB_82.TabIndex = 83
        ToolTip1.SetToolTip(EB_82, "クラブ")
        EB_82.UseVisualStyleBackColor = True
        ' 
        ' EB_81
        ' 
        EB_81.FlatStyle = FlatStyle.Popup
        EB_81.Image = My.Resources.Resources.e82
        EB_81.Location = New Point(60, 206)
        EB_81.Name = "EB_81"
        EB_81.Size = New Size(33, 30)
        EB_81.TabIndex = 82
        ToolTip1.SetToolTip(EB_81, "ダイヤ")
        EB_81.UseVisualStyleBackColor = True
        ' 
        ' EB_80
        ' 
        EB_80.FlatStyle = FlatStyle.Popup
        EB_80.Image = My.Resources.Resources.e81
        EB_80.Location = New Point(21, 206)
        EB_80.Name = "EB_80"
        EB_80.Size = New Size(33, 30)
        EB_80.TabIndex = 81
        ToolTip1.SetToolTip(EB_80, "スペード")
        EB_80.UseVisualStyleBackColor = True
        ' 
        ' EB_79
        ' 
        EB_79.FlatStyle = FlatStyle.Popup
        EB_79.Image = My.Resources.Resources.e80
        EB_79.Location = New Point(605, 170)
        EB_79.Name = "EB_79"
        EB_79.Size = New Size(33, 30)
        EB_79.TabIndex = 80
        ToolTip1.SetToolTip(EB_79, "ハート")
        EB_79.UseVisualStyleBackColor = True
        ' 
        ' EB_78
        ' 
        EB_78.FlatStyle = FlatStyle.Popup
        EB_78.Image = My.Resources.Resources.e79
        EB_78.Location = New Point(566, 170)
        EB_78.Name = "EB_78"
        EB_78.Size = New Size(33, 30)
        EB_78.TabIndex = 79
        ToolTip1.SetToolTip(EB_78, "CD")
        EB_78.UseVisualStyleBackColor = True
        ' 
        ' EB_77
        ' 
        EB_77.FlatStyle = FlatStyle.Popup
        EB_77.Image = My.Resources.Resources.e78
        EB_77.Location = New Point(527, 170)
        EB_77.Name = "EB_77"
        EB_77.Size = New Size(33, 30)
        EB_77.TabIndex = 78
        ToolTip1.SetToolTip(EB_77, "ゲーム")
        EB_77.UseVisualStyleBackColor = True
        ' 
        ' EB_76
        ' 
        EB_76.FlatStyle = FlatStyle.Popup
        EB_76.Image = My.Resources.Resources.e77
        EB_76.Location = New Point(488, 170)
        EB_76.Name = "EB_76"
        EB_76.Size = New Size(33, 30)
        EB_76.TabIndex = 77
        ToolTip1.SetToolTip(EB_76, "TV")
        EB_76.UseVisualStyleBackColor = True
        ' 
        ' EB_75
        ' 
        EB_75.FlatStyle = FlatStyle.Popup
        EB_75.Image = My.Resources.Resources.e76
        EB_75.Location = New Point(449, 170)
        EB_75.Name = "EB_75"
        EB_75.Size = New Size(33, 30)
        EB_75.TabIndex = 76
        ToolTip1.SetToolTip(EB_75, "メモ")
        EB_75.UseVisualStyleBackColor = True
        ' 
        ' EB_74
        ' 
        EB_74.FlatStyle = FlatStyle.Popup
        EB_74.Image = My.Resources.Resources.e75
        EB_74.Location = New Point(410, 170)
        EB_74.Name = "EB_74"
        EB_74.Size = New Size(33, 30)
        EB_74.TabIndex = 75
        ToolTip1.SetToolTip(EB_74, "携帯電話")
        EB_74.UseVisualStyleBackColor = True
        ' 
        ' EB_73
        ' 
        EB_73.FlatStyle = FlatStyle.Popup
        EB_73.Image = My.Resources.Resources.e74
        EB_73.Location = New Point(372, 170)
        EB_73.Name = "EB_73"
        EB_73.Size = New Size(33, 30)
        EB_73.TabIndex = 74
        ToolTip1.SetToolTip(EB_73, "電話")
        EB_73.UseVisualStyleBackColor = True
        ' 
        ' EB_72
        ' 
        EB_72.FlatStyle = FlatStyle.Popup
        EB_72.Image = My.Resources.Resources.e73
        EB_72.Location = New Point(333, 170)
        EB_72.Name = "EB_72"
        EB_72.Size = New Size(33, 30)
        EB_72.TabIndex = 73
        ToolTip1.SetToolTip(EB_72, "バースデイ")
        EB_72.UseVisualStyleBackColor = True
        ' 
        ' EB_71
        ' 
        EB_71.FlatStyle = FlatStyle.Popup
        EB_71.Image = My.Resources.Resources.e72
        EB_71.Location = New Point(294, 170)
        EB_71.Name = "EB_71"
        EB_71.Size = New Size(33, 30)
        EB_71.TabIndex = 72
        ToolTip1.SetToolTip(EB_71, "プレゼント")
        EB_71.UseVisualStyleBackColor = True
        ' 
        ' EB_70
        ' 
        EB_70.FlatStyle = FlatStyle.Popup
        EB_70.Image = My.Resources.Resources.e71
        EB_70.Location = New Point(255, 170)
        EB_70.Name = "EB_70"
        EB_70.Size = New Size(33, 30)
        EB_70.TabIndex = 71
        ToolTip1.SetToolTip(EB_70, "リボン")
        EB_70.UseVisualStyleBackColor = True
        ' 
        ' EB_69
        ' 
        EB_69.FlatStyle = FlatStyle.Popup
        EB_69.Image = My.Resources.Resources.e70
        EB_69.Location = New Point(216, 170)
        EB_69.Name = "EB_69"
        EB_69.Size = New Size(33, 30)
        EB_69.TabIndex = 70
        ToolTip1.SetToolTip(EB_69, "本")
        EB_69.UseVisualStyleBackColor = True
        ' 
        ' EB_68
        ' 
        EB_68.FlatStyle = FlatStyle.Popup
        EB_68.Image = My.Resources.Resources.e69
        EB_68.Location = New Point(177, 170)
        EB_68.Name = "EB_68"
        EB_68.Size = New Size(33, 30)
        EB_68.TabIndex = 69
        ToolTip1.SetToolTip(EB_68, "カバン")
        EB_68.UseVisualStyleBackColor = True
        ' 
        ' EB_67
        ' 
        EB_67.FlatStyle = FlatStyle.Popup
        EB_67.Image = My.Resources.Resources.e68
        EB_67.Location = New Point(138, 170)
        EB_67.Name = "EB_67"
        EB_67.Size = New Size(33, 30)
        EB_67.TabIndex = 68
        ToolTip1.SetToolTip(EB_67, "カメラ")
        EB_67.UseVisualStyleBackColor = True
        ' 
        ' EB_66
        ' 
        EB_66.FlatStyle = FlatStyle.Popup
        EB_66.Image = My.Resources.Resources.e67
        EB_66.Location = New Point(99, 170)
        EB_66.Name = "EB_66"
        EB_66.Size = New Size(33, 30)
        EB_66.TabIndex = 67
        ToolTip1.SetToolTip(EB_66, "禁煙")
        EB_66.UseVisualStyleBackColor = True
        ' 
        ' EB_65
        ' 
        EB_65.FlatStyle = FlatStyle.Popup
        EB_65.Image = My.Resources.Resources.e66
        EB_65.Location = New Point(60, 170)
        EB_65.Name = "EB_65"
        EB_65.Size = New Size(33, 30)
        EB_65.TabIndex = 66
        ToolTip1.SetToolTip(EB_65, "喫煙")
        EB_65.UseVisualStyleBackColor = True
        ' 
        ' EB_64
        ' 
        EB_64.FlatStyle = FlatStyle.Popup
        EB_64.Image = My.Resources.Resources.e65
        EB_64.Location = New Point(21, 170)
        EB_64.Name = "EB_64"
        EB_64.Size = New Size(33, 30)
        EB_64.TabIndex = 65
        ToolTip1.SetToolTip(EB_64, "チケット")
        EB_64.UseVisualStyleBackColor = True
        ' 
        ' EB_63
        ' 
        EB_63.FlatStyle = FlatStyle.Popup
        EB_63.Image = My.Resources.Resources.e64
        EB_63.Location = New Point(605, 134)
        EB_63.Name = "EB_63"
        EB_63.Size = New Size(33, 30)
        EB_63.TabIndex = 64
        ToolTip1.SetToolTip(EB_63, "イベント")
        EB_63.UseVisualStyleBackColor = True
        ' 
        ' EB_62
        ' 
        EB_62.FlatStyle = FlatStyle.Popup
        EB_62.Image = My.Resources.Resources.e63
        EB_62.Location = New Point(566, 134)
        EB_62.Name = "EB_62"
        EB_62.Size = New Size(33, 30)
        EB_62.TabIndex = 63
        ToolTip1.SetToolTip(EB_62, "演劇")
        EB_62.UseVisualStyleBackColor = True
        ' 
        ' EB_61
        ' 
        EB_61.FlatStyle = FlatStyle.Popup
        EB_61.Image = My.Resources.Resources.e62
        EB_61.Location = New Point(527, 134)
        EB_61.Name = "EB_61"
        EB_61.Size = New Size(33, 30)
        EB_61.TabIndex = 62
        ToolTip1.SetToolTip(EB_61, "アート")
        EB_61.UseVisualStyleBackColor = True
        ' 
        ' EB_60
        ' 
        EB_60.FlatStyle = FlatStyle.Popup
        EB_60.Image = My.Resources.Resources.e61
        EB_60.Location = New Point(488, 134)
        EB_60.Name = "EB_60"
        EB_60.Size = New Size(33, 30)
        EB_60.TabIndex = 61
        ToolTip1.SetToolTip(EB_60, "音楽")
        EB_60.UseVisualStyleBackColor = True
        ' 
        ' EB_59
        ' 
        EB_59.FlatStyle = FlatStyle.Popup
        EB_59.Image = My.Resources.Resources.e60
        EB_59.Location = New Point(449, 134)
        EB_59.Name = "EB_59"
        EB_59.Size = New Size(33, 30)
        EB_59.TabIndex = 60
        ToolTip1.SetToolTip(EB_59, "遊園地")
        EB_59.UseVisualStyleBackColor = True
        ' 
        ' EB_58
        ' 
        EB_58.FlatStyle = FlatStyle.Popup
        EB_58.Image = My.Resources.Resources.e59
        EB_58.Location = New Point(410, 134)
        EB_58.Name = "EB_58"
        EB_58.Size = New Size(33, 30)
        EB_58.TabIndex = 59
        ToolTip1.SetToolTip(EB_58, "右斜め上")
        EB_58.UseVisualStyleBackColor = True
        ' 
        ' EB_57
        ' 
        EB_57.FlatStyle = FlatStyle.Popup
        EB_57.Image = My.Resources.Resources.e58
        EB_57.Location = New Point(372, 134)
        EB_57.Name = "EB_57"
        EB_57.Size = New Size(33, 30)
        EB_57.TabIndex = 58
        ToolTip1.SetToolTip(EB_57, "映画")
        EB_57.UseVisualStyleBackColor = True
        ' 
        ' EB_56
        ' 
        EB_56.FlatStyle = FlatStyle.Popup
        EB_56.Image = My.Resources.Resources.e57
        EB_56.Location = New Point(333, 134)
        EB_56.Name = "EB_56"
        EB_56.Size = New Size(33, 30)
        EB_56.TabIndex = 57
        ToolTip1.SetToolTip(EB_56, "カラオケ")
        EB_56.UseVisualStyleBackColor = True
        ' 
        ' EB_55
        ' 
        EB_55.FlatStyle = FlatStyle.Popup
        EB_55.Image = My.Resources.Resources.e56
        EB_55.Location = New Point(294, 134)
        EB_55.Name = "EB_55"
        EB_55.Size = New Size(33, 30)
        EB_55.TabIndex = 56
        ToolTip1.SetToolTip(EB_55, "美容院")
        EB_55.UseVisualStyleBackColor = True
        ' 
        ' EB_54
        ' 
        EB_54.FlatStyle = FlatStyle.Popup
        EB_54.Image = My.Resources.Resources.e55
        EB_54.Location = New Point(255, 134)
        EB_54.Name = "EB_54"
        EB_54.Size = New Size(33, 30)
        EB_54.TabIndex = 55
        ToolTip1.SetToolTip(EB_54, "ブティック")
        EB_54.UseVisualStyleBackColor = True
        ' 
        ' EB_53
        ' 
        EB_53.FlatStyle = FlatStyle.Popup
        EB_53.Image = My.Resources.Resources.e54
        EB_53.Location = New Point(216, 134)
        EB_53.Name = "EB_53"
        EB_53.Size = New Size(33, 30)
        EB_53.TabIndex = 54
        ToolTip1.SetToolTip(EB_53, "ファーストフード")
        EB_53.UseVisualStyleBackColor = True
        ' 
        ' EB_52
        ' 
        EB_52.FlatStyle = FlatStyle.Popup
        EB_52.Image = My.Resources.Resources.e53
        EB_52.Location = New Point(177, 134)
        EB_52.Name = "EB_52"
        EB_52.Size = New Size(33, 30)
        EB_52.TabIndex = 53
        ToolTip1.SetToolTip(EB_52, "ビール")
        EB_52.UseVisualStyleBackColor = True
        ' 
        ' EB_51
        ' 
        EB_51.FlatStyle = FlatStyle.Popup
        EB_51.Image = My.Resources.Resources.e52
        EB_51.Location = New Point(138, 134)
        EB_51.Name = "EB_51"
        EB_51.Size = New Size(33, 30)
        EB_51.TabIndex = 52
        ToolTip1.SetToolTip(EB_51, "バー")
        EB_51.UseVisualStyleBackColor = True
        ' 
        ' EB_50
        ' 
        EB_50.FlatStyle = FlatStyle.Popup
        EB_50.Image = My.Resources.Resources.e51
        EB_50.Location = New Point(99, 134)
        EB_50.Name = "EB_50"
        EB_50.Size = New Size(33, 30)
        EB_50.TabIndex = 51
        ToolTip1.SetToolTip(EB_50, "喫茶店")
        EB_50.UseVisualStyleBackColor = True
        ' 
        ' EB_49
        ' 
        EB_49.FlatStyle = FlatStyle.Popup
        EB_49.Image = My.Resources.Resources.e50
        EB_49.Location = New Point(60, 134)
        EB_49.Name = "EB_49"
        EB_49.Size = New Size(33, 30)
        EB_49.TabIndex = 50
        ToolTip1.SetToolTip(EB_49, "レストラン")
        EB_49.UseVisualStyleBackColor = True
        ' 
        ' EB_48
        ' 
        EB_48.FlatStyle = FlatStyle.Popup
        EB_48.Image = My.Resources.Resources.e49
        EB_48.Location = New Point(21, 134)
        EB_48.Name = "EB_48"
        EB_48.Size = New Size(33, 30)
        EB_48.TabIndex = 49
        ToolTip1.SetToolTip(EB_48, "トイレ")
        EB_48.UseVisualStyleBackColor = True
        ' 
        ' EB_47
        ' 
        EB_47.FlatStyle = FlatStyle.Popup
        EB_47.Image = My.Resources.Resources.e48
        EB_47.Location = New Point(605, 98)
        EB_47.Name = "EB_47"
        EB_47.Size = New Size(33, 30)
        EB_47.TabIndex = 48
        ToolTip1.SetToolTip(EB_47, "信号")
        EB_47.UseVisualStyleBackColor = True
        ' 
        ' EB_46
        ' 
        EB_46.FlatStyle = FlatStyle.Popup
        EB_46.Image = My.Resources.Resources.e47
        EB_46.Location = New Point(566, 98)
        EB_46.Name = "EB_46"
        EB_46.Size = New Size(33, 30)
        EB_46.TabIndex = 47
        ToolTip1.SetToolTip(EB_46, "駐車場")
        EB_46.UseVisualStyleBackColor = True
        ' 
        ' EB_45
        ' 
        EB_45.FlatStyle = FlatStyle.Popup
        EB_45.Image = My.Resources.Resources.e46
        EB_45.Location = New Point(527, 98)
        EB_45.Name = "EB_45"
        EB_45.Size = New Size(33, 30)
        EB_45.TabIndex = 46
        ToolTip1.SetToolTip(EB_45, "ガソリンスタンド")
        EB_45.UseVisualStyleBackColor = True
        ' 
        ' EB_44
        ' 
        EB_44.FlatStyle = FlatStyle.Popup
        EB_44.Image = My.Resources.Resources.e45
        EB_44.Location = New Point(488, 98)
        EB_44.Name = "EB_44"
        EB_44.Size = New Size(33, 30)
        EB_44.TabIndex = 45
        ToolTip1.SetToolTip(EB_44, "コンビニ")
        EB_44.UseVisualStyleBackColor = True
        ' 
        ' EB_43
        ' 
        EB_43.FlatStyle = FlatStyle.Popup
        EB_43.Image = My.Resources.Resources.e44
        EB_43.Location = New Point(449, 98)
        EB_43.Name = "EB_43"
        EB_43.Size = New Size(33, 30)
        EB_43.TabIndex = 44
        ToolTip1.SetToolTip(EB_43, "ホテル")
        EB_43.UseVisualStyleBackColor = True
        ' 
        ' EB_42
        ' 
        EB_42.FlatStyle = FlatStyle.Popup
        EB_42.Image = My.Resources.Resources.e43
        EB_42.Location = New Point(410, 98)
        EB_42.Name = "EB_42"
        EB_42.Size = New Size(33, 30)
        EB_42.TabIndex = 43
        ToolTip1.SetToolTip(EB_42, "ATM")
        EB_42.UseVisualStyleBackColor = True
        ' 
        ' EB_41
        ' 
        EB_41.FlatStyle = FlatStyle.Popup
        EB_41.Image = My.Resources.Resources.e42
        EB_41.Location = New Point(372, 98)
        EB_41.Name = "EB_41"
        EB_41.Size = New Size(33, 30)
        EB_41.TabIndex = 42
        ToolTip1.SetToolTip(EB_41, "銀行")
        EB_41.UseVisualStyleBackColor = True
        ' 
        ' EB_40
        ' 
        EB_40.FlatStyle = FlatStyle.Popup
        EB_40.Image = My.Resources.Resources.e41
        EB_40.Location = New Point(333, 98)
        EB_40.Name = "EB_40"
        EB_40.Size = New Size(33, 30)
        EB_40.TabIndex = 41
        ToolTip1.SetToolTip(EB_40, "病院")
        EB_40.UseVisualStyleBackColor = True
        ' 
        ' EB_39
        ' 
        EB_39.FlatStyle = FlatStyle.Popup
        EB_39.Image = My.Resources.Resources.e40
        EB_39.Location = New Point(294, 98)
        EB_39.Name = "EB_39"
        EB_39.Size = New Size(33, 30)
        EB_39.TabIndex = 40
        ToolTip1.SetToolTip(EB_39, "郵便局")
        EB_39.UseVisualStyleBackColor = True
        ' 
        ' EB_38
        ' 
        EB_38.FlatStyle = FlatStyle.Popup
        EB_38.Image = My.Resources.Resources.e39
        EB_38.Location = New Point(255, 98)
        EB_38.Name = "EB_38"
        EB_38.Size = New Size(33, 30)
        EB_38.TabIndex = 39
        ToolTip1.SetToolTip(EB_38, "ビル")
        EB_38.UseVisualStyleBackColor = True
        ' 
        ' EB_37
        ' 
        EB_37.FlatStyle = FlatStyle.Popup
        EB_37.Image = My.Resources.Resources.e38
        EB_37.Location = New Point(216, 98)
        EB_37.Name = "EB_37"
        EB_37.Size = New Size(33, 30)
        EB_37.TabIndex = 38
        ToolTip1.SetToolTip(EB_37, "家")
        EB_37.UseVisualStyleBackColor = True
        ' 
        ' EB_36
        ' 
        EB_36.FlatStyle = FlatStyle.Popup
        EB_36.Image = My.Resources.Resources.e37
        EB_36.Location = New Point(177, 98)
        EB_36.Name = "EB_36"
        EB_36.Size = New Size(33, 30)
        EB_36.TabIndex = 37
        ToolTip1.SetToolTip(EB_36, "飛行機")
        EB_36.UseVisualStyleBackColor = True
        ' 
        ' EB_35
        ' 
        EB_35.FlatStyle = FlatStyle.Popup
        EB_35.Image = My.Resources.Resources.e36
        EB_35.Location = New Point(138, 98)
        EB_35.Name = "EB_35"
        EB_35.Size = New Size(33, 30)
        EB_35.TabIndex = 36
        ToolTip1.SetToolTip(EB_35, "船")
        EB_35.UseVisualStyleBackColor = True
        ' 
        ' EB_34
        ' 
        EB_34.FlatStyle = FlatStyle.Popup
        EB_34.Image = My.Resources.Resources.e35
        EB_34.Location = New Point(99, 98)
        EB_34.Name = "EB_34"
        EB_34.Size = New Size(33, 30)
        EB_34.TabIndex = 35
        ToolTip1.SetToolTip(EB_34, "バス")
        EB_34.UseVisualStyleBackColor = True
        ' 
        ' EB_33
        ' 
        EB_33.FlatStyle = FlatStyle.Popup
        EB_33.Image = My.Resources.Resources.e34
        EB_33.Location = New Point(60, 98)
        EB_33.Name = "EB_33"
        EB_33.Size = New Size(33, 30)
        EB_33.TabIndex = 34
        ToolTip1.SetToolTip(EB_33, "車(RV)")
        EB_33.UseVisualStyleBackColor = True
        ' 
        ' EB_32
        ' 
        EB_32.FlatStyle = FlatStyle.Popup
        EB_32.Image = My.Resources.Resources.e33
        EB_32.Location = New Point(21, 98)
        EB_32.Name = "EB_32"
        EB_32.Size = New Size(33, 30)
        EB_32.TabIndex = 33
        ToolTip1.SetToolTip(EB_32, "車(セダン)")
        EB_32.UseVisualStyleBackColor = True
        ' 
        ' EB_31
        ' 
        EB_31.FlatStyle = FlatStyle.Popup
        EB_31.Image = My.Resources.Resources.e32
        EB_31.Location = New Point(605, 62)
        EB_31.Name = "EB_31"
        EB_31.Size = New Size(33, 30)
        EB_31.TabIndex = 32
        ToolTip1.SetToolTip(EB_31, "新幹線")
        EB_31.UseVisualStyleBackColor = True
        ' 
        ' EB_30
        ' 
        EB_30.FlatStyle = FlatStyle.Popup
        EB_30.Image = My.Resources.Resources.e31
        EB_30.Location = New Point(566, 62)
        EB_30.Name = "EB_30"
        EB_30.Size = New Size(33, 30)
        EB_30.TabIndex = 31
        ToolTip1.SetToolTip(EB_30, "地下鉄")
        EB_30.UseVisualStyleBackColor = True
        ' 
        ' EB_29
        ' 
        EB_29.FlatStyle = FlatStyle.Popup
        EB_29.Image = My.Resources.Resources.e30
        EB_29.Location = New Point(527, 62)
        EB_29.Name = "EB_29"
        EB_29.Size = New Size(33, 30)
        EB_29.TabIndex = 30
        ToolTip1.SetToolTip(EB_29, "電車")
        EB_29.UseVisualStyleBackColor = True
        ' 
        ' EB_28
        ' 
        EB_28.FlatStyle = FlatStyle.Popup
        EB_28.Image = My.Resources.Resources.e29
        EB_28.Location = New Point(488, 62)
        EB_28.Name = "EB_28"
        EB_28.Size = New Size(33, 30)
        EB_28.TabIndex = 29
        ToolTip1.SetToolTip(EB_28, "ポケットベル")
        EB_28.UseVisualStyleBackColor = True
        ' 
        ' EB_27
        ' 
        EB_27.FlatStyle = FlatStyle.Popup
        EB_27.Image = My.Resources.Resources.e28
        EB_27.Location = New Point(449, 62)
        EB_27.Name = "EB_27"
        EB_27.Size = New Size(33, 30)
        EB_27.TabIndex = 28
        ToolTip1.SetToolTip(EB_27, "モータースポーツ")
        EB_27.UseVisualStyleBackColor = True
        ' 
        ' EB_26
        ' 
        EB_26.FlatStyle = FlatStyle.Popup
        EB_26.Image = My.Resources.Resources.e27
        EB_26.Location = New Point(410, 62)
        EB_26.Name = "EB_26"
        EB_26.Size = New Size(33, 30)
        EB_26.TabIndex = 27
        ToolTip1.SetToolTip(EB_26, "バスケットボール")
        EB_26.UseVisualStyleBackColor = True
        ' 
        ' EB_25
        ' 
        EB_25.FlatStyle = FlatStyle.Popup
        EB_25.Image = My.Resources.Resources.e26
        EB_25.Location = New Point(372, 62)
        EB_25.Name = "EB_25"
        EB_25.Size = New Size(33, 30)
        EB_25.TabIndex = 26
        ToolTip1.SetToolTip(EB_25, "スキー")
        EB_25.UseVisualStyleBackColor = True
        ' 
        ' EB_24
        ' 
        EB_24.FlatStyle = FlatStyle.Popup
        EB_24.Image = My.Resources.Resources.e25
        EB_24.Location = New Point(333, 62)
        EB_24.Name = "EB_24"
        EB_24.Size = New Size(33, 30)
        EB_24.TabIndex = 25
        ToolTip1.SetToolTip(EB_24, "サッカー")
        EB_24.UseVisualStyleBackColor = True
        ' 
        ' EB_23
        ' 
        EB_23.FlatStyle = FlatStyle.Popup
        EB_23.Image = My.Resources.Resources.e24
        EB_23.Location = New Point(294, 62)
        EB_23.Name = "EB_23"
        EB_23.Size = New Size(33, 30)
        EB_23.TabIndex = 24
        ToolTip1.SetToolTip(EB_23, "テニス")
        EB_23.UseVisualStyleBackColor = True
        ' 
        ' EB_22
        ' 
        EB_22.FlatStyle = FlatStyle.Popup
        EB_22.Image = My.Resources.Resources.e23
        EB_22.Location = New Point(255, 62)
        EB_22.Name = "EB_22"
        EB_22.Size = New Size(33, 30)
        EB_22.TabIndex = 23
        ToolTip1.SetToolTip(EB_22, "ゴルフ")
        EB_22.UseVisualStyleBackColor = True
        ' 
        ' EB_21
        ' 
        EB_21.FlatStyle = FlatStyle.Popup
        EB_21.Image = My.Resources.Resources.e22
        EB_21.Location = New Point(216, 62)
        EB_21.Name = "EB_21"
        EB_21.Size = New Size(33, 30)
        EB_21.TabIndex = 22
        ToolTip1.SetToolTip(EB_21, "野球")
        EB_21.UseVisualStyleBackColor = True
        ' 
        ' EB_20
        ' 
        EB_20.FlatStyle = FlatStyle.Popup
        EB_20.Image = My.Resources.Resources.e21
        EB_20.Location = New Point(177, 62)
        EB_20.Name = "EB_20"
        EB_20.Size = New Size(33, 30)
        EB_20.TabIndex = 21
        ToolTip1.SetToolTip(EB_20, "スポーツ")
        EB_20.UseVisualStyleBackColor = True
        ' 
        ' EB_19
        ' 
        EB_19.FlatStyle = FlatStyle.Popup
        EB_19.Image = My.Resources.Resources.e20
        EB_19.Location = New Point(138, 62)
        EB_19.Name = "EB_19"
        EB_19.Size = New Size(33, 30)
        EB_19.TabIndex = 20
        ToolTip1.SetToolTip(EB_19, "魚座")
        EB_19.UseVisualStyleBackColor = True
        ' 
        ' EB_18
        ' 
        EB_18.FlatStyle = FlatStyle.Popup
        EB_18.Image = My.Resources.Resources.e19
        EB_18.Location = New Point(99, 62)
        EB_18.Name = "EB_18"
        EB_18.Size = New Size(33, 30)
        EB_18.TabIndex = 19
        ToolTip1.SetToolTip(EB_18, "水瓶座")
        EB_18.UseVisualStyleBackColor = True
        ' 
        ' EB_17
        ' 
        EB_17.FlatStyle = FlatStyle.Popup
        EB_17.Image = My.Resources.Resources.e18
        EB_17.Location = New Point(60, 62)
        EB_17.Name = "EB_17"
        EB_17.Size = New Size(33, 30)
        EB_17.TabIndex = 18
        ToolTip1.SetToolTip(EB_17, "山羊座")
        EB_17.UseVisualStyleBackColor = True
        ' 
        ' EB_16
        ' 
        EB_16.FlatStyle = FlatStyle.Popup
        EB_16.Image = My.Resources.Resources.e17
        EB_16.Location = New Point(21, 62)
        EB_16.Name = "EB_16"
        EB_16.Size = New Size(33, 30)
        EB_16.TabIndex = 17
        ToolTip1.SetToolTip(EB_16, "射手座")
        EB_16.UseVisualStyleBackColor = True
        ' 
        ' EB_15
        ' 
        EB_15.FlatStyle = FlatStyle.Popup
        EB_15.Image = My.Resources.Resources.e16
        EB_15.Location = New Point(605, 26)
        EB_15.Name = "EB_15"
        EB_15.Size = New Size(33, 30)
        EB_15.TabIndex = 16
        ToolTip1.SetToolTip(EB_15, "蠍座")
        EB_15.UseVisualStyleBackColor = True
        ' 
        ' EB_14
        ' 
        EB_14.FlatStyle = FlatStyle.Popup
        EB_14.Image = My.Resources.Resources.e15
        EB_14.Location = New Point(566, 26)
        EB_14.Name = "EB_14"
        EB_14.Size = New Size(33, 30)
        EB_14.TabIndex = 15
        ToolTip1.SetToolTip(EB_14, "天秤座")
        EB_14.UseVisualStyleBackColor = True
        ' 
        ' EB_13
        ' 
        EB_13.FlatStyle = FlatStyle.Popup
        EB_13.Image = My.Resources.Resources.e14
        EB_13.Location = New Point(527, 26)
        EB_13.Name = "EB_13"
        EB_13.Size = New Size(33, 30)
        EB_13.TabIndex = 14
        ToolTip1.SetToolTip(EB_13, "乙女座")
        EB_13.UseVisualStyleBackColor = True
        ' 
        ' EB_12
        ' 
        EB_12.FlatStyle = FlatStyle.Popup
        EB_12.Image = My.Resources.Resources.e13
        EB_12.Location = New Point(488, 26)
        EB_12.Name = "EB_12"
        EB_12.Size = New Size(33, 30)
        EB_12.TabIndex = 13
        ToolTip1.SetToolTip(EB_12, "獅子座")
        EB_12.UseVisualStyleBackColor = True
        ' 
        ' EB_11
        ' 
        EB_11.FlatStyle = FlatStyle.Popup
        EB_11.Image = My.Resources.Resources.e12
        EB_11.Location = New Point(449, 26)
        EB_11.Name = "EB_11"
        EB_11.Size = New Size(33, 30)
        EB_11.TabIndex = 12
        ToolTip1.SetToolTip(EB_11, "蟹座")
        EB_11.UseVisualStyleBackColor = True
        ' 
        ' EB_10
        ' 
        EB_10.FlatStyle = FlatStyle.Popup
        EB_10.Image = My.Resources.Resources.e11
        EB_10.Location = New Point(410, 26)
        EB_10.Name = "EB_10"
        EB_10.Size = New Size(33, 30)
        EB_10.TabIndex = 11
        ToolTip1.SetToolTip(EB_10, "双子座")
        EB_10.UseVisualStyleBackColor = True
        ' 
        ' EB_9
        ' 
        EB_9.FlatStyle = FlatStyle.Popup
        EB_9.Image = My.Resources.Resources.e10
        EB_9.Location = New Point(372, 26)
        EB_9.Name = "EB_9"
        EB_9.Size = New Size(33, 30)
        EB_9.TabIndex = 10
        ToolTip1.SetToolTip(EB_9, "牡牛座")
        EB_9.UseVisualStyleBackColor = True
        ' 
        ' EB_8
        ' 
        EB_8.FlatStyle = FlatStyle.Popup
        EB_8.Image = My.Resources.Resources.e9
        EB_8.Location = New Point(333, 26)
        EB_8.Name = "EB_8"
        EB_8.Size = New Size(33, 30)
        EB_8.TabIndex = 9
        ToolTip1.SetToolTip(EB_8, "牡羊座")
        EB_8.UseVisualStyleBackColor = True
        ' 
        ' EB_7
        ' 
        EB_7.FlatStyle = FlatStyle.Popup
        EB_7.Image = My.Resources.Resources.e8
        EB_7.Location = New Point(294, 26)
        EB_7.Name = "EB_7"
        EB_7.Size = New Size(33, 30)
        EB_7.TabIndex = 8
        ToolTip1.SetToolTip(EB_7, "小雨")
        EB_7.UseVisualStyleBackColor = True
        ' 
        ' EB_6
        ' 
        EB_6.FlatStyle = FlatStyle.Popup
        EB_6.Image = My.Resources.Resources.e7
        EB_6.Location = New Point(255, 26)
        EB_6.Name = "EB_6"
        EB_6.Size = New Size(33, 30)
        EB_6.TabIndex = 7
        ToolTip1.SetToolTip(EB_6, "霧")
        EB_6.UseVisualStyleBackColor = True
        ' 
        ' EB_5
        ' 
        EB_5.FlatStyle = FlatStyle.Popup
        EB_5.Image = My.Resources.Resources.e6
        EB_5.Location = New Point(216, 26)
        EB_5.Name = "EB_5"
        EB_5.Size = New Size(33, 30)
        EB_5.TabIndex = 6
        ToolTip1.SetToolTip(EB_5, "台風")
        EB_5.UseVisualStyleBackColor = True
        ' 
        ' EB_4
        ' 
        EB_4.FlatStyle = FlatStyle.Popup
        EB_4.Image = My.Resources.Resources.e5
        EB_4.Location = New Point(177, 26)
        EB_4.Name = "EB_4"
        EB_4.Size = New Size(33, 30)
        EB_4.TabIndex = 5
        ToolTip1.SetToolTip(EB_4, "雷")
        EB_4.UseVisualStyleBackColor = True
        ' 
        ' EB_3
        ' 
        EB_3.FlatStyle = FlatStyle.Popup
        EB_3.Image = My.Resources.Resources.e4
        EB_3.Location = New Point(138, 26)
        EB_3.Name = "EB_3"
        EB_3.Size = New Size(33, 30)
        EB_3.TabIndex = 4
        ToolTip1.SetToolTip(EB_3, "雪")
        EB_3.UseVisualStyleBackColor = True
        ' 
        ' EB_2
        ' 
        EB_2.FlatStyle = FlatStyle.Popup
        EB_2.Image = My.Resources.Resources.e3
        EB_2.Location = New Point(99, 26)
        EB_2.Name = "EB_2"
        EB_2.Size = New Size(33, 30)
        EB_2.TabIndex = 3
        ToolTip1.SetToolTip(EB_2, "雨")
        EB_2.UseVisualStyleBackColor = True
        ' 
        ' EB_1
        ' 
        EB_1.FlatStyle = FlatStyle.Popup
        EB_1.Image = My.Resources.Resources.e2
        EB_1.Location = New Point(60, 26)
        EB_1.Name = "EB_1"
        EB_1.Size = New Size(33, 30)
        EB_1.TabIndex = 2
        ToolTip1.SetToolTip(EB_1, "曇り")
        EB_1.UseVisualStyleBackColor = True
        ' 
        ' EB_0
        ' 
        EB_0.BackColor = SystemColors.Control
        EB_0.FlatStyle = FlatStyle.Popup
        EB_0.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        EB_0.Image = CType(resources.GetObject("EB_0.Image"), Image)
        EB_0.Location = New Point(21, 26)
        EB_0.Name = "EB_0"
        EB_0.Size = New Size(33, 30)
        EB_0.TabIndex = 1
        ToolTip1.SetToolTip(EB_0, "晴れ")
        EB_0.UseVisualStyleBackColor = False
        ' 
        ' Close_Button
        ' 
        Close_Button.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Close_Button.Location = New Point(558, 442)
        Close_Button.Name = "Close_Button"
        Close_Button.Size = New Size(80, 22)
        Close_Button.TabIndex = 177
        Close_Button.Text = "閉じる"
        ToolTip1.SetToolTip(Close_Button, "絵文字一覧表を閉じます。")
        Close_Button.UseVisualStyleBackColor = True
        ' 
        ' Emoji_Label1
        ' 
        Emoji_Label1.AutoSize = True
        Emoji_Label1.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Emoji_Label1.Location = New Point(19, 449)
        Emoji_Label1.Name = "Emoji_Label1"
        Emoji_Label1.Size = New Size(459, 15)
        Emoji_Label1.TabIndex = 178
        Emoji_Label1.Text = "※上記一覧は、NTT docomoのiモード対応の全機種で利用できる、176種類の絵文字です。"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label1.Location = New Point(19, 466)
        Label1.Name = "Label1"
        Label1.Size = New Size(392, 15)
        Label1.TabIndex = 179
        Label1.Text = "※NTT docomo以外の携帯電話では、絵文字が表示されない場合があります。"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Meiryo UI", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        Label2.Location = New Point(19, 430)
        Label2.Name = "Label2"
        Label2.Size = New Size(116, 15)
        Label2.TabIndex = 180
        Label2.Text = "(c)_NTT_DOCOMO"
        ' 
        ' DialogEmoji
        ' 
        AutoScaleDimensions = New SizeF(6F, 12F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(661, 490)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(Emoji_Label1)
        Controls.Add(Close_Button)
        Controls.Add(EB_175)
        Controls.Add(EB_174)
        Controls.Add(EB_173)
        Controls.Add(EB_172)
        Controls.Add(EB_171)
        Controls.Add(EB_170)
        Controls.Add(EB_169)
        Controls.Add(EB_168)
        Controls.Add(EB_167)
        Controls.Add(EB_166)
        Controls.Add(EB_165)
        Controls.Add(EB_164)
        Controls.Add(EB_163)
        Controls.Add(EB_162)
        Controls.Add(EB_161)
        Controls.Add(EB_160)
        Controls.Add(EB_159)
        Controls.Add(EB_158)
        Controls.Add(EB_157)
        Controls.Add(EB_156)
        Controls.Add(EB_155)
        Controls.Add(EB_154)
        Controls.Add(EB_153)
        Controls.Add(EB_152)
        Controls.Add(EB_151)
        Controls.Add(EB_150)
        Controls.Add(EB_149)
        Controls.Add(EB_148)
        Controls.Add(EB_147)
        Controls.Add(EB_146)
        Controls.Add(EB_145)
        Controls.Add(EB_144)
        Controls.Add(EB_143)
        Controls.Add(EB_142)
        Controls.Add(EB_141)
        Controls.Add(EB_140)
        Controls.Add(EB_139)
        Controls.Add(EB_138)
        Controls.Add(EB_137)
        Controls.Add(EB_136)
        Controls.Add(EB_135)
        Controls.Add(EB_134)
        Controls.Add(EB_133)
        Controls.Add(EB_132)
        Controls.Add(EB_131)
        Controls.Add(EB_130)
        Controls.Add(EB_129)
        Controls.Add(EB_128)
        Controls.Add(EB_127)
        Controls.Add(EB_126)
        Controls.Add(EB_125)
        Controls.Add(EB_124)
        Controls.Add(EB_123)
        Controls.Add(EB_122)
        Controls.Add(EB_121)
        Controls.Add(EB_120)
        Controls.Add(EB_119)
        Controls.Add(EB_118)
        Controls.Add(EB_117)
        Controls.Add(EB_116)
        Controls.Add(EB_115)
        Controls.Add(EB_114)
        Controls.Add(EB_113)
        Controls.Add(EB_112)
        Controls.Add(EB_111)
        Controls.Add(EB_110)
        Controls.Add(EB_109)
        Controls.Add(EB_108)
        Controls.Add(EB_107)
        Controls.Add(EB_106)
        Controls.Add(EB_105)
        Controls.Add(EB_104)
        Controls.Add(EB_103)
        Controls.Add(EB_102)
        Controls.Add(EB_101)
        Controls.Add(EB_100)
        Controls.Add(EB_99)
        Controls.Add(EB_98)
        Controls.Add(EB_97)
        Controls.Add(EB_96)
        Controls.Add(EB_95)
        Controls.Add(EB_94)
        Controls.Add(EB_93)
        Controls.Add(EB_92)
        Controls.Add(EB_91)
        Controls.Add(EB_90)
        Controls.Add(EB_89)
        Controls.Add(EB_88)
        Controls.Add(EB_87)
        Controls.Add(EB_86)
        Controls.Add(EB_85)
        Controls.Add(EB_84)
        Controls.Add(EB_83)
        Controls.Add(EB_82)
        Controls.Add(EB_81)
        Controls.Add(EB_80)
        Controls.Add(EB_79)
        Controls.Add(EB_78)
        Controls.Add(EB_77)
        Controls.Add(EB_76)
        Controls.Add(EB_75)
        Controls.Add(EB_74)
        Controls.Add(EB_73)
        Controls.Add(EB_72)
        Controls.Add(EB_71)
        Controls.Add(EB_70)
        Controls.Add(EB_69)
        Controls.Add(EB_68)
        Controls.Add(EB_67)
        Controls.Add(EB_66)
        Controls.Add(EB_65)
        Controls.Add(EB_64)
        Controls.Add(EB_63)
        Controls.Add(EB_62)
        Controls.Add(EB_61)
        Controls.Add(EB_60)
        Controls.Add(EB_59)
        Controls.Add(EB_58)
        Controls.Add(EB_57)
        Controls.Add(EB_56)
        Controls.Add(EB_55)
        Controls.Add(EB_54)
        Controls.Add(EB_53)
        Controls.Add(EB_52)
        Controls.Add(EB_51)
        Controls.Add(EB_50)
        Controls.Add(EB_49)
        Controls.Add(EB_48)
        Controls.Add(EB_47)
        Controls.Add(EB_46)
        Controls.Add(EB_45)
        Controls.Add(EB_44)
        Controls.Add(EB_43)
        Controls.Add(EB_42)
        Controls.Add(EB_41)
        Controls.Add(EB_40)
        Controls.Add(EB_39)
        Controls.Add(EB_38)
        Controls.Add(EB_37)
        Controls.Add(EB_36)
        Controls.Add(EB_35)
        Controls.Add(EB_34)
        Controls.Add(EB_33)
        Controls.Add(EB_32)
        Controls.Add(EB_31)
        Controls.Add(EB_30)
        Controls.Add(EB_29)
        Controls.Add(EB_28)
        Controls.Add(EB_27)
        Controls.Add(EB_26)
        Controls.Add(EB_25)
        Controls.Add(EB_24)
        Controls.Add(EB_23)
        Controls.Add(EB_22)
        Controls.Add(EB_21)
        Controls.Add(EB_20)
        Controls.Add(EB_19)
        Controls.Add(EB_18)
        Controls.Add(EB_17)
        Controls.Add(EB_16)
        Controls.Add(EB_15)
        Controls.Add(EB_14)
        Controls.Add(EB_13)
        Controls.Add(EB_12)
        Controls.Add(EB_11)
        Controls.Add(EB_10)
        Controls.Add(EB_9)
        Controls.Add(EB_8)
        Controls.Add(EB_7)
        Controls.Add(EB_6)
        Controls.Add(EB_5)
        Controls.Add(EB_4)
        Controls.Add(EB_3)
        Controls.Add(EB_2)
        Controls.Add(EB_1)
        Controls.Add(EB_0)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "DialogEmoji"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        Text = "絵文字一覧"
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
