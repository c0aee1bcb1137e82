''' <summary>
''' Gives each of 595 named items a fixed integer identifier, valued 1 through 595 in the order
''' written, each one greater than the constant before it, so every value is unique and no number in
''' that range is left out. The module holds no state and no methods, so nothing depends on call
''' order. The rules that matter are that values stay unique and that the arithmetic relations
''' between neighbouring constants, which several groups below allow, stay intact. Name prefixes
''' such as txt, obg, sub and ELSP_event group the constants by name only, because the txt names
''' interleave with the obg and sub ranges.
''' </summary>
Module LANGUAGEFILE
    ''' <summary>
    ''' Numbering starts at 1, so no constant here has the value 0, and a zero that reaches code
    ''' comparing against these names matches none of them. Each value is written as a literal
    ''' rather than derived from the line before, so inserting a constant in the middle means
    ''' renumbering every later line by hand. Appending after the last constant leaves every
    ''' existing number as it is.
    ''' </summary>
    Public Const txtLoad As Integer = 1
    Public Const txtOneButtonGo As Integer = 2
    Public Const txtConnectPc As Integer = 3
    Public Const txtManagement As Integer = 4
    Public Const txtExit As Integer = 5
    Public Const txtTimezones As Integer = 6
    Public Const txtTimezone As Integer = 7
    Public Const txtVacations As Integer = 8
    Public Const txtHolidays As Integer = 9
    Public Const txtHoliday As Integer = 10
    Public Const txtDevices As Integer = 11
    Public Const txtDevice As Integer = 12
    Public Const txtTransponders As Integer = 13
    Public Const txtTransponder As Integer = 14
    Public Const txtEvents As Integer = 15
    Public Const txtPassword As Integer = 16
    Public Const txtSystem As Integer = 17
    Public Const txtBack As Integer = 18
    Public Const txtLanguage As Integer = 19
    Public Const txtRestart As Integer = 20
    Public Const txtSetup As Integer = 21
    ''' <summary>
    ''' The small-caps variant has its own number, one above txtSetup at 21. The other small-caps
    ''' name, txtManagementSmallCaps, sits at 569, far from txtManagement at 4, so no fixed offset
    ''' turns a plain entry into its small-caps form.
    ''' </summary>
    Public Const txtSetupSmallCaps As Integer = 22
    Public Const txtSynTimDat As Integer = 23
    Public Const txtWriTim As Integer = 24
    Public Const txtWriHol As Integer = 25
    Public Const txtWriVac As Integer = 26
    Public Const txtReaEvt As Integer = 27
    Public Const txtProgSPS As Integer = 28
    Public Const txtWriTrd As Integer = 29
    Public Const txtSound As Integer = 30
    Public Const txtIrPort As Integer = 31
    Public Const txtAutomatic As Integer = 32
    Public Const txtDeviceType As Integer = 33
    Public Const txtTransponderType As Integer = 34
    Public Const txtDeviceNumber As Integer = 35
    Public Const txtDeviceVersion As Integer = 36
    Public Const txtShoTrd As Integer = 37
    Public Const txtShoAll As Integer = 38
    Public Const txtNotFound As Integer = 39
    Public Const txtMode As Integer = 40
    Public Const txtFrom As Integer = 41
    Public Const txtTo As Integer = 42
    Public Const txtReaInEvt As Integer = 43
    Public Const txtIrPortNotOpen As Integer = 44
    Public Const txtBadConnection As Integer = 45
    Public Const txtOutput As Integer = 46
    Public Const txtInput As Integer = 47
    Public Const txtNr As Integer = 48
    Public Const txtStop As Integer = 49
    Public Const txtBeam As Integer = 50
    Public Const txtFirmware As Integer = 51
    Public Const txtNew As Integer = 52
    Public Const txtDescription As Integer = 53
    Public Const txtDevID As Integer = 54
    Public Const txtTrdID As Integer = 55
    Public Const txtBadInput As Integer = 56
    Public Const txtSaveChangesFirst As Integer = 57
    Public Const txtShowEventsNow As Integer = 58
    Public Const txtFirstname As Integer = 59
    Public Const txtSurname As Integer = 60
    Public Const txtNA As Integer = 61
    Public Const txtNone As Integer = 62
    Public Const txtQuit As Integer = 63
    Public Const txtPCSerialOk As Integer = 64
    Public Const txtFeatures As Integer = 65
    Public Const txtEnterCDkey As Integer = 66
    Public Const txtShowAllEvts As Integer = 67
    Public Const txtShowEvts As Integer = 68
    ''' <summary>
    ''' txtDeleteEvt at 69 is the last txt name before the obg block, so obgNoSerial sits exactly
    ''' one above it. A txt constant added here would push every obg value up by one.
    ''' </summary>
    Public Const txtDeleteEvt As Integer = 69
    ''' <summary>
    ''' The obg names run unbroken from obgNoSerial at 70 to obgProgButPara at 103, which is 34
    ''' values. A test such as value &gt;= obgNoSerial And value &lt;= obgProgButPara selects
    ''' exactly this block, but only while nothing with another prefix is inserted inside it.
    ''' </summary>
    Public Const obgNoSerial As Integer = 70
    Public Const obgIrNotOpen As Integer = 71
    Public Const obgErrors As Integer = 72
    Public Const obgAreYouThere As Integer = 73
    ''' <summary>
    ''' obgYes and obgNo (74, 75) are separate numbers from txtYes and txtNo (161, 162). The same
    ''' word in two groups never shares a value, so comparing a value against the other group's
    ''' constant simply does not match.
    ''' </summary>
    Public Const obgYes As Integer = 74
    Public Const obgNo As Integer = 75
    Public Const obgIAm As Integer = 76
    Public Const obgNoResponse As Integer = 77
    Public Const obgCheckIr As Integer = 78
    Public Const obgCheckAuth As Integer = 79
    Public Const obgNoDataForDevice As Integer = 80
    Public Const obgSetDate As Integer = 81
    Public Const obgSetTime As Integer = 82
    Public Const obgFailedTimDat As Integer = 83
    Public Const obgSuccess As Integer = 84
    Public Const obgFailed As Integer = 85
    Public Const obgDeniedByEls As Integer = 86
    Public Const obgBufferOverflow As Integer = 87
    Public Const obgOK As Integer = 88
    Public Const obgTranspondersWritten As Integer = 89
    Public Const obgReadingEvents As Integer = 90
    Public Const obgErrReadingEvent As Integer = 91
    Public Const obgFinished As Integer = 92
    Public Const obgPlayItAgain As Integer = 93
    Public Const obgErrorSpsFile As Integer = 94
    Public Const obgProgSPS As Integer = 95
    Public Const obgTrdSearch As Integer = 96
    Public Const obgTrdSort As Integer = 97
    Public Const obgUnknown As Integer = 98
    Public Const obgTooManyTransponders As Integer = 99
    ''' <summary>
    ''' The three size-specific variants are ordered 500, 300, 1000 by value (100, 101, 102), not by
    ''' the number in their names. The right one cannot be picked by an offset computed from the
    ''' limit.
    ''' </summary>
    Public Const obgTooManyTransponders500 As Integer = 100
    Public Const obgTooManyTransponders300 As Integer = 101
    Public Const obgTooManyTransponders1000 As Integer = 102
    Public Const obgProgButPara As Integer = 103
    ''' <summary>
    ''' After the obg block ends at 103, txt names resume at 104, so the prefix alone does not tell
    ''' which range a value lies in. txtSeekingForELSP at 104 and txtSeekingForELS at 479 are names
    ''' of the same kind, 375 apart.
    ''' </summary>
    Public Const txtSeekingForELSP As Integer = 104
    Public Const txtSeekingForProtAndGuard As Integer = 105
    Public Const txtSeekingForActIr220L As Integer = 106
    Public Const txtPCClientReady As Integer = 107
    Public Const txtAuthELSP As Integer = 108
    Public Const txtAuth_PROT_GUARD As Integer = 109
    Public Const txtCleanPDA As Integer = 110
    Public Const txtBackup As Integer = 111
    Public Const txtRestore As Integer = 112
    Public Const txtNotImplementedYet As Integer = 113
    Public Const txtErasePDA As Integer = 114
    Public Const txtFull As Integer = 115
    Public Const txtEEPROM As Integer = 116
    Public Const txtReaAuthErr As Integer = 117
    Public Const txtAuthRetry As Integer = 118
    Public Const txtAuthBeep As Integer = 119
    Public Const txtDatabase As Integer = 120
    ''' <summary>
    ''' The weekday names run Monday first, from txtMon at 121 to txtSun at 127. A day index d
    ''' counted from Monday = 0 maps to txtMon + d, so Thursday (d = 3) gives 124, which is txtThu.
    ''' An index that starts on Sunday has to be shifted before it is added.
    ''' </summary>
    Public Const txtMon As Integer = 121
    Public Const txtTue As Integer = 122
    Public Const txtWed As Integer = 123
    Public Const txtThu As Integer = 124
    Public Const txtFri As Integer = 125
    Public Const txtSat As Integer = 126
    Public Const txtSun As Integer = 127
    Public Const txtCannotChangeTim As Integer = 128
    Public Const txtPreDefTim32 As Integer = 129
    Public Const txtShoDev As Integer = 130
    Public Const txtModePass As Integer = 131
    Public Const txtModeCrypt As Integer = 132
    Public Const txtModeAny As Integer = 133
    Public Const txtValid As Integer = 134
    Public Const txtSPSfileNotFound As Integer = 135
    Public Const txtTrdOn As Integer = 136
    Public Const txtTrdOff As Integer = 137
    ''' <summary>
    ''' The five transponder-type names run from 138 to 142. The related txtHitagS sits at 471, so a
    ''' range from txtHitag1 to txtEM2 does not include it.
    ''' </summary>
    Public Const txtHitag1 As Integer = 138
    Public Const txtHitag2 As Integer = 139
    Public Const txtDeister As Integer = 140
    Public Const txtEM1 As Integer = 141
    Public Const txtEM2 As Integer = 142
    ''' <summary>
    ''' The sub names run unbroken from subDetails at 143 to subRemToDo at 151. subSpecialFunction
    ''' follows at 154, after txtNoDevSelected and txtDelDevice, so a range test from 143 to 151
    ''' misses it, and a test extended to 154 also accepts those two txt names.
    ''' </summary>
    Public Const subDetails As Integer = 143
    Public Const subEdit As Integer = 144
    Public Const subDelete As Integer = 145
    Public Const subSelectAll As Integer = 146
    Public Const subDeselectAll As Integer = 147
    Public Const subShowDetails1 As Integer = 148
    Public Const subChangeTimezone As Integer = 149
    Public Const subActToDo As Integer = 150
    Public Const subRemToDo As Integer = 151
    Public Const txtNoDevSelected As Integer = 152
    Public Const txtDelDevice As Integer = 153
    Public Const subSpecialFunction As Integer = 154
    Public Const txtSummary As Integer = 155
    Public Const txtTRDadded As Integer = 156
    Public Const txtTRDunchanged As Integer = 157
    Public Const txtTRDremoved As Integer = 158
    Public Const txtShallNewDeviceBeEdited As Integer = 159
    Public Const txtNewData As Integer = 160
    Public Const txtYes As Integer = 161
    Public Const txtNo As Integer = 162
    Public Const txt_NormalType As Integer = 163
    Public Const txt_ExtendedType As Integer = 164
    Public Const txt_Standard As Integer = 165
    ''' <summary>
    ''' txtModule at 166 is followed by its three choices M, S and None at 167 to 169. Choice k (1
    ''' to 3) is therefore txtModule + k, so S is 166 + 2 = 168.
    ''' </summary>
    Public Const txtModule As Integer = 166
    Public Const txtModuleM As Integer = 167
    Public Const txtModuleS As Integer = 168
    Public Const txtModuleNone As Integer = 169
    Public Const txtSec As Integer = 170
    ''' <summary>
    ''' The four time parameters are numbered 170 + n for suffix n, so parameter 3 is 173. Any fifth
    ''' one would have to be appended elsewhere, because 175 is already txtSPSconfig.
    ''' </summary>
    Public Const txtTimeParameter1 As Integer = 171
    Public Const txtTimeParameter2 As Integer = 172
    Public Const txtTimeParameter3 As Integer = 173
    Public Const txtTimeParameter4 As Integer = 174
    Public Const txtSPSconfig As Integer = 175
    Public Const txtSaveConfig As Integer = 176
    Public Const txtSPS As Integer = 177
    Public Const txtAuthorized As Integer = 178
    Public Const txtNotAuthorized As Integer = 179
    Public Const txtChangedTransponders As Integer = 180
    Public Const txtChangedTimezone As Integer = 181
    Public Const txtShallReadInTransponders As Integer = 182
    Public Const txtShallReadInTranspondersOld As Integer = 183
    ''' <summary>
    ''' The Els size variants run 1000, 500, 300 at 185 to 187, in descending order. This differs
    ''' from the obg size variants at 100 to 102 (500, 300, 1000), so one offset cannot map a limit
    ''' to its name in both groups.
    ''' </summary>
    Public Const txtTooManyElspTransponders As Integer = 184
    Public Const txtTooManyElsTransponders1000 As Integer = 185
    Public Const txtTooManyElsTransponders500 As Integer = 186
    Public Const txtTooManyElsTransponders300 As Integer = 187
    Public Const txtSaveChanges As Integer = 188
    Public Const txtWrongInterval As Integer = 189
    Public Const txtIntervalSet As Integer = 190
    Public Const txtEditTimezones As Integer = 191
    Public Const txtWrongHolInterval As Integer = 192
    Public Const txtDelTransponder As Integer = 193
    Public Const txtNoTrdSelected As Integer = 194
    Public Const txtTransponderTypus As Integer = 195
    Public Const txtTransponderFunction As Integer = 196
    Public Const txtTransponderNormal As Integer = 197
    Public Const txtTransponderPOpen As Integer = 198
    Public Const txtTransponderPClose As Integer = 199
    Public Const txtChangedDevices As Integer = 200
    Public Const txtNoProgCard As Integer = 201
    Public Const txtNoMasterCard As Integer = 202
    Public Const txtShallNewTransponderBeEdited As Integer = 203
    Public Const txtShallOldTransponderBeEdited As Integer = 204
    Public Const txtNoRFCard As Integer = 205
    Public Const txtPWwrong As Integer = 206
    Public Const txtEnterPW As Integer = 207
    Public Const txtPEsNotMatch As Integer = 208
    Public Const txtEnterNewPW As Integer = 209
    Public Const txtEnterNewPW2 As Integer = 210
    Public Const txtPWdeleted As Integer = 211
    Public Const txtPW As Integer = 212
    Public Const txtPWtoLong As Integer = 213
    Public Const txtNoPW As Integer = 214
    ''' <summary>
    ''' The 256 ELSP_event names are numbered ELSP_event0 + n for suffix n, so suffix 40 gives 215 +
    ''' 40 = 255 and suffix 255 gives 470. The suffixes cover 0 through 255, every value an unsigned
    ''' byte can hold, and each has its own constant, so a byte-sized number added to ELSP_event0
    ''' always lands inside this block.
    ''' </summary>
    Public Const ELSP_event0 As Integer = 215
    Public Const ELSP_event1 As Integer = 216
    Public Const ELSP_event2 As Integer = 217
    Public Const ELSP_event3 As Integer = 218
    Public Const ELSP_event4 As Integer = 219
    Public Const ELSP_event5 As Integer = 220
    Public Const ELSP_event6 As Integer = 221
    Public Const ELSP_event7 As Integer = 222
    Public Const ELSP_event8 As Integer = 223
    Public Const ELSP_event9 As Integer = 224
    Public Const ELSP_event10 As Integer = 225
    Public Const ELSP_event11 As Integer = 226
    Public Const ELSP_event12 As Integer = 227
    Public Const ELSP_event13 As Integer = 228
    Public Const ELSP_event14 As Integer = 229
    Public Const ELSP_event15 As Integer = 230
    Public Const ELSP_event16 As Integer = 231
    Public Const ELSP_event17 As Integer = 232
    Public Const ELSP_event18 As Integer = 233
    Public Const ELSP_event19 As Integer = 234
    Public Const ELSP_event20 As Integer = 235
    Public Const ELSP_event21 As Integer = 236
    Public Const ELSP_event22 As Integer = 237
    Public Const ELSP_event23 As Integer = 238
    Public Const ELSP_event24 As Integer = 239
    Public Const ELSP_event25 As Integer = 240
    Public Const ELSP_event26 As Integer = 241
    Public Const ELSP_event27 As Integer = 242
    Public Const ELSP_event28 As Integer = 243
    Public Const ELSP_event29 As Integer = 244
    Public Const ELSP_event30 As Integer = 245
    Public Const ELSP_event31 As Integer = 246
    Public Const ELSP_event32 As Integer = 247
    Public Const ELSP_event33 As Integer = 248
    Public Const ELSP_event34 As Integer = 249
    Public Const ELSP_event35 As Integer = 250
    Public Const ELSP_event36 As Integer = 251
    Public Const ELSP_event37 As Integer = 252
    Public Const ELSP_event38 As Integer = 253
    Public Const ELSP_event39 As Integer = 254
    Public Const ELSP_event40 As Integer = 255
    Public Const ELSP_event41 As Integer = 256
    Public Const ELSP_event42 As Integer = 257
    Public Const ELSP_event43 As Integer = 258
    Public Const ELSP_event44 As Integer = 259
    Public Const ELSP_event45 As Integer = 260
    Public Const ELSP_event46 As Integer = 261
    Public Const ELSP_event47 As Integer = 262
    Public Const ELSP_event48 As Integer = 263
    Public Const ELSP_event49 As Integer = 264
    Public Const ELSP_event50 As Integer = 265
    Public Const ELSP_event51 As Integer = 266
    Public Const ELSP_event52 As Integer = 267
    Public Const ELSP_event53 As Integer = 268
    Public Const ELSP_event54 As Integer = 269
    Public Const ELSP_event55 As Integer = 270
    Public Const ELSP_event56 As Integer = 271
    Public Const ELSP_event57 As Integer = 272
    Public Const ELSP_event58 As Integer = 273
    Public Const ELSP_event59 As Integer = 274
    Public Const ELSP_event60 As Integer = 275
    Public Const ELSP_event61 As Integer = 276
    Public Const ELSP_event62 As Integer = 277
    Public Const ELSP_event63 As Integer = 278
    Public Const ELSP_event64 As Integer = 279
    Public Const ELSP_event65 As Integer = 280
    Public Const ELSP_event66 As Integer = 281
    Public Const ELSP_event67 As Integer = 282
    Public Const ELSP_event68 As Integer = 283
    Public Const ELSP_event69 As Integer = 284
    Public Const ELSP_event70 As Integer = 285
    Public Const ELSP_event71 As Integer = 286
    Public Const ELSP_event72 As Integer = 287
    Public Const ELSP_event73 As Integer = 288
    Public Const ELSP_event74 As Integer = 289
    Public Const ELSP_event75 As Integer = 290
    Public Const ELSP_event76 As Integer = 291
    Public Const ELSP_event77 As Integer = 292
    Public Const ELSP_event78 As Integer = 293
    Public Const ELSP_event79 As Integer = 294
    Public Const ELSP_event80 As Integer = 295
    Public Const ELSP_event81 As Integer = 296
    Public Const ELSP_event82 As Integer = 297
    Public Const ELSP_event83 As Integer = 298
    Public Const ELSP_event84 As Integer = 299
    Public Const ELSP_event85 As Integer = 300
    Public Const ELSP_event86 As Integer = 301
    Public Const ELSP_event87 As Integer = 302
    Public Const ELSP_event88 As Integer = 303
    Public Const ELSP_event89 As Integer = 304
    Public Const ELSP_event90 As Integer = 305
    Public Const ELSP_event91 As Integer = 306
    Public Const ELSP_event92 As Integer = 307
    Public Const ELSP_event93 As Integer = 308
    Public Const ELSP_event94 As Integer = 309
    Public Const ELSP_event95 As Integer = 310
    Public Const ELSP_event96 As Integer = 311
    Public Const ELSP_event97 As Integer = 312
    Public Const ELSP_event98 As Integer = 313
    Public Const ELSP_event99 As Integer = 314
    Public Const ELSP_event100 As Integer = 315
    Public Const ELSP_event101 As Integer = 316
    Public Const ELSP_event102 As Integer = 317
    Public Const ELSP_event103 As Integer = 318
    Public Const ELSP_event104 As Integer = 319
    Public Const ELSP_event105 As Integer = 320
    Public Const ELSP_event106 As Integer = 321
    Public Const ELSP_event107 As Integer = 322
    Public Const ELSP_event108 As Integer = 323
    Public Const ELSP_event109 As Integer = 324
    Public Const ELSP_event110 As Integer = 325
    Public Const ELSP_event111 As Integer = 326
    Public Const ELSP_event112 As Integer = 327
    Public Const ELSP_event113 As Integer = 328
    Public Const ELSP_event114 As Integer = 329
    Public Const ELSP_event115 As Integer = 330
    Public Const ELSP_event116 As Integer = 331
    Public Const ELSP_event117 As Integer = 332
    Public Const ELSP_event118 As Integer = 333
    Public Const ELSP_event119 As Integer = 334
    Public Const ELSP_event120 As Integer = 335
    Public Const ELSP_event121 As Integer = 336
    Public Const ELSP_event122 As Integer = 337
    Public Const ELSP_event123 As Integer = 338
    Public Const ELSP_event124 As Integer = 339
    Public Const ELSP_event125 As Integer = 340
    Public Const ELSP_event126 As Integer = 341
    Public Const ELSP_event127 As Integer = 342
    Public Const ELSP_event128 As Integer = 343
    Public Const ELSP_event129 As Integer = 344
    Public Const ELSP_event130 As Integer = 345
    Public Const ELSP_event131 As Integer = 346
    Public Const ELSP_event132 As Integer = 347
    Public Const ELSP_event133 As Integer = 348
    Public Const ELSP_event134 As Integer = 349
    Public Const ELSP_event135 As Integer = 350
    Public Const ELSP_event136 As Integer = 351
    Public Const ELSP_event137 As Integer = 352
    Public Const ELSP_event138 As Integer = 353
    Public Const ELSP_event139 As Integer = 354
    Public Const ELSP_event140 As Integer = 355
    Public Const ELSP_event141 As Integer = 356
    Public Const ELSP_event142 As Integer = 357
    Public Const ELSP_event143 As Integer = 358
    Public Const ELSP_event144 As Integer = 359
    Public Const ELSP_event145 As Integer = 360
    Public Const ELSP_event146 As Integer = 361
    Public Const ELSP_event147 As Integer = 362
    Public Const ELSP_event148 As Integer = 363
    Public Const ELSP_event149 As Integer = 364
    Public Const ELSP_event150 As Integer = 365
    Public Const ELSP_event151 As Integer = 366
    Public Const ELSP_event152 As Integer = 367
    Public Const ELSP_event153 As Integer = 368
    Public Const ELSP_event154 As Integer = 369
    Public Const ELSP_event155 As Integer = 370
    Public Const ELSP_event156 As Integer = 371
    Public Const ELSP_event157 As Integer = 372
    Public Const ELSP_event158 As Integer = 373
    Public Const ELSP_event159 As Integer = 374
    Public Const ELSP_event160 As Integer = 375
    Public Const ELSP_event161 As Integer = 376
    Public Const ELSP_event162 As Integer = 377
    Public Const ELSP_event163 As Integer = 378
    Public Const ELSP_event164 As Integer = 379
    Public Const ELSP_event165 As Integer = 380
    Public Const ELSP_event166 As Integer = 381
    Public Const ELSP_event167 As Integer = 382
    Public Const ELSP_event168 As Integer = 383
    Public Const ELSP_event169 As Integer = 384
    Public Const ELSP_event170 As Integer = 385
    Public Const ELSP_event171 As Integer = 386
    Public Const ELSP_event172 As Integer = 387
    Public Const ELSP_event173 As Integer = 388
    Public Const ELSP_event174 As Integer = 389
    Public Const ELSP_event175 As Integer = 390
    Public Const ELSP_event176 As Integer = 391
    Public Const ELSP_event177 As Integer = 392
    Public Const ELSP_event178 As Integer = 393
    Public Const ELSP_event179 As Integer = 394
    Public Const ELSP_event180 As Integer = 395
    Public Const ELSP_event181 As Integer = 396
    Public Const ELSP_event182 As Integer = 397
    Public Const ELSP_event183 As Integer = 398
    Public Const ELSP_event184 As Integer = 399
    Public Const ELSP_event185 As Integer = 400
    Public Const ELSP_event186 As Integer = 401
    Public Const ELSP_event187 As Integer = 402
    Public Const ELSP_event188 As Integer = 403
    Public Const ELSP_event189 As Integer = 404
    Public Const ELSP_event190 As Integer = 405
    Public Const ELSP_event191 As Integer = 406
    Public Const ELSP_event192 As Integer = 407
    Public Const ELSP_event193 As Integer = 408
    Public Const ELSP_event194 As Integer = 409
    Public Const ELSP_event195 As Integer = 410
    Public Const ELSP_event196 As Integer = 411
    Public Const ELSP_event197 As Integer = 412
    Public Const ELSP_event198 As Integer = 413
    Public Const ELSP_event199 As Integer = 414
    Public Const ELSP_event200 As Integer = 415
    Public Const ELSP_event201 As Integer = 416
    Public Const ELSP_event202 As Integer = 417
    Public Const ELSP_event203 As Integer = 418
    Public Const ELSP_event204 As Integer = 419
    Public Const ELSP_event205 As Integer = 420
    Public Const ELSP_event206 As Integer = 421
    Public Const ELSP_event207 As Integer = 422
    Public Const ELSP_event208 As Integer = 423
    Public Const ELSP_event209 As Integer = 424
    Public Const ELSP_event210 As Integer = 425
    Public Const ELSP_event211 As Integer = 426
    Public Const ELSP_event212 As Integer = 427
    Public Const ELSP_event213 As Integer = 428
    Public Const ELSP_event214 As Integer = 429
    Public Const ELSP_event215 As Integer = 430
    Public Const ELSP_event216 As Integer = 431
    Public Const ELSP_event217 As Integer = 432
    Public Const ELSP_event218 As Integer = 433
    Public Const ELSP_event219 As Integer = 434
    Public Const ELSP_event220 As Integer = 435
    Public Const ELSP_event221 As Integer = 436
    Public Const ELSP_event222 As Integer = 437
    Public Const ELSP_event223 As Integer = 438
    Public Const ELSP_event224 As Integer = 439
    Public Const ELSP_event225 As Integer = 440
    Public Const ELSP_event226 As Integer = 441
    Public Const ELSP_event227 As Integer = 442
    Public Const ELSP_event228 As Integer = 443
    Public Const ELSP_event229 As Integer = 444
    Public Const ELSP_event230 As Integer = 445
    Public Const ELSP_event231 As Integer = 446
    Public Const ELSP_event232 As Integer = 447
    Public Const ELSP_event233 As Integer = 448
    Public Const ELSP_event234 As Integer = 449
    Public Const ELSP_event235 As Integer = 450
    Public Const ELSP_event236 As Integer = 451
    Public Const ELSP_event237 As Integer = 452
    Public Const ELSP_event238 As Integer = 453
    Public Const ELSP_event239 As Integer = 454
    Public Const ELSP_event240 As Integer = 455
    Public Const ELSP_event241 As Integer = 456
    Public Const ELSP_event242 As Integer = 457
    Public Const ELSP_event243 As Integer = 458
    Public Const ELSP_event244 As Integer = 459
    Public Const ELSP_event245 As Integer = 460
    Public Const ELSP_event246 As Integer = 461
    Public Const ELSP_event247 As Integer = 462
    Public Const ELSP_event248 As Integer = 463
    Public Const ELSP_event249 As Integer = 464
    Public Const ELSP_event250 As Integer = 465
    Public Const ELSP_event251 As Integer = 466
    Public Const ELSP_event252 As Integer = 467
    Public Const ELSP_event253 As Integer = 468
    Public Const ELSP_event254 As Integer = 469
    ''' <summary>
    ''' ELSP_event255 closes the block at 470. The next number, 471, is txtHitagS, so an offset of
    ''' 256 or more added to ELSP_event0 reaches an unrelated name instead of an event.
    ''' </summary>
    Public Const ELSP_event255 As Integer = 470
    Public Const txtHitagS As Integer = 471
    ''' <summary>
    ''' txtModePublic and txtModeAuth continue the mode names at 472 and 473, away from txtModePass,
    ''' txtModeCrypt and txtModeAny at 131 to 133. The five mode names therefore do not form one
    ''' contiguous range.
    ''' </summary>
    Public Const txtModePublic As Integer = 472
    Public Const txtModeAuth As Integer = 473
    Public Const txtParam As Integer = 474
    Public Const txtParamShort As Integer = 475
    Public Const txtResetSPSfailed As Integer = 476
    Public Const txt_LoginFailed As Integer = 477
    Public Const txt_AuthDone As Integer = 478
    Public Const txtSeekingForELS As Integer = 479
    Public Const txtGoOnWithELS As Integer = 480
    Public Const txtELSAuthDone As Integer = 481
    Public Const txtSure As Integer = 482
    Public Const txtExtReader As Integer = 483
    Public Const txtExtReaderBad As Integer = 484
    Public Const txtSoftReset As Integer = 485
    Public Const txtExportEvents As Integer = 486
    Public Const txtExportError As Integer = 487
    Public Const txt_ConnectionGood As Integer = 488
    Public Const txt_ConnectionTest As Integer = 489
    Public Const txt_ConnectionDropped As Integer = 490
    Public Const txt_BothSided As Integer = 491
    Public Const txt_Radio_RF As Integer = 492
    Public Const txt_BothSided_RF As Integer = 493
    Public Const txt_Prot_Basic As Integer = 494
    Public Const txt_Prot_BPlus As Integer = 495
    ''' <summary>
    ''' txt_DBMODE at 496 is followed by txt_DBConv, txt_DBIndexed and txt_DBIntelligent at 497 to
    ''' 499. This is the same heading-then-choices layout as txtModule, so choice k (1 to 3) is
    ''' txt_DBMODE + k.
    ''' </summary>
    Public Const txt_DBMODE As Integer = 496
    Public Const txt_DBConv As Integer = 497
    Public Const txt_DBIndexed As Integer = 498
    Public Const txt_DBIntelligent As Integer = 499
    Public Const txt_ClutchOpenTime As Integer = 500
    Public Const txt_OpenTZ As Integer = 501
    Public Const txt_SpecialFunction As Integer = 502
    Public Const txt_4EyesPrinciple As Integer = 503
    Public Const txt_AntiPassBack As Integer = 504
    Public Const txt_ProgBlackList As Integer = 505
    Public Const txtSerialUpdate As Integer = 506
    Public Const txtUpdateValidity As Integer = 507
    Public Const txtBattery As Integer = 508
    Public Const txtBatteryWarning As Integer = 509
    ''' <summary>
    ''' Each online variant is one above its base name: txt_Protector 510 with txt_Prot_online 511,
    ''' txt_Prot_BS 512 with txt_Prot_BS_online 513, and txt_Guardian 582 with txt_Guardian_online
    ''' 583. For these three, base + 1 finds the online form, while txt_Prot_Basic and
    ''' txt_Prot_BPlus at 494 and 495 do not follow this pairing.
    ''' </summary>
    Public Const txt_Protector As Integer = 510
    Public Const txt_Prot_online As Integer = 511
    Public Const txt_Prot_BS As Integer = 512
    Public Const txt_Prot_BS_online As Integer = 513
    Public Const txt_TimezonesInt As Integer = 514
    Public Const txt_Timezones23without1 As Integer = 515
    Public Const txt_Timezones3without2 As Integer = 516
    Public Const txt_TimezonesFromTo As Integer = 517
    Public Const txt_TimezonesBadIntOrder As Integer = 518
    Public Const txt_TimezonesDelAll As Integer = 519
    Public Const txt_Rfconf_IN_X As Integer = 520
    Public Const txt_Rfconf_IN_NONE As Integer = 521
    Public Const txt_Rfconf_OUT_NONE As Integer = 522
    Public Const txt_Rfconf_IN_X_PRECON As Integer = 523
    Public Const txt_Rfconf_IN_X_SPEC As Integer = 524
    Public Const txt_Rfconf_OUT_SPEC As Integer = 525
    Public Const txt_Rfconf_OUT_TIME As Integer = 526
    Public Const txt_Rfconf_MAX_OPEN As Integer = 527
    Public Const txt_Rfconf_OUT As Integer = 528
    Public Const txt_Rfconf_CONFIG As Integer = 529
    Public Const txt_Rfconf_NO_static As Integer = 530
    Public Const txt_Rfconf_NO_dyn As Integer = 531
    Public Const txt_Rfconf_NC_static As Integer = 532
    Public Const txt_Rfconf_NC_dyn As Integer = 533
    Public Const txt_Rfconf_NO As Integer = 534
    Public Const txt_Rfconf_NC As Integer = 535
    Public Const txt_Rfconf_LoadFromFile As Integer = 536
    Public Const txt_Rfconf_SaveToFile As Integer = 537
    Public Const txt_Rfconf_ReadConf_X As Integer = 538
    Public Const txt_Rfconf_WriteConf As Integer = 539
    ''' <summary>
    ''' txt_Cancel and txt_OK at 540 and 541 sit inside the span of txt_Rfconf names, which runs
    ''' from 520 to 565. A range test between the first and last txt_Rfconf constants also accepts
    ''' these two, and txt_AllFiles at 563 lies inside that span as well.
    ''' </summary>
    Public Const txt_Cancel As Integer = 540
    Public Const txt_OK As Integer = 541
    ''' <summary>
    ''' The FUNC_IN names carry two-digit hexadecimal suffixes 01 to 0C and are numbered 541 +
    ''' suffix, so 0A (10) gives 551 and 0C (12) gives 553. There is no FUNC_IN_00, so a suffix of 0
    ''' added the same way yields 541, which is txt_OK, and 0D (13) yields 554, the first FUNC_OUT
    ''' name.
    ''' </summary>
    Public Const txt_Rfconf_FUNC_IN_01 As Integer = 542
    Public Const txt_Rfconf_FUNC_IN_02 As Integer = 543
    Public Const txt_Rfconf_FUNC_IN_03 As Integer = 544
    Public Const txt_Rfconf_FUNC_IN_04 As Integer = 545
    Public Const txt_Rfconf_FUNC_IN_05 As Integer = 546
    Public Const txt_Rfconf_FUNC_IN_06 As Integer = 547
    Public Const txt_Rfconf_FUNC_IN_07 As Integer = 548
    Public Const txt_Rfconf_FUNC_IN_08 As Integer = 549
    Public Const txt_Rfconf_FUNC_IN_09 As Integer = 550
    Public Const txt_Rfconf_FUNC_IN_0A As Integer = 551
    Public Const txt_Rfconf_FUNC_IN_0B As Integer = 552
    Public Const txt_Rfconf_FUNC_IN_0C As Integer = 553
    ''' <summary>
    ''' The FUNC_OUT names 00 to 06 are numbered 554 + suffix, so 04 gives 558. FF takes the next
    ''' free number, 561, not 554 + 255 = 809, so it has to be matched by name. Suffix 07 added to
    ''' 554 gives 561, the FF name, and 08 gives 562, txt_Rfconf_IO_ConfigFiles.
    ''' </summary>
    Public Const txt_Rfconf_FUNC_OUT_00 As Integer = 554
    Public Const txt_Rfconf_FUNC_OUT_01 As Integer = 555
    Public Const txt_Rfconf_FUNC_OUT_02 As Integer = 556
    Public Const txt_Rfconf_FUNC_OUT_03 As Integer = 557
    Public Const txt_Rfconf_FUNC_OUT_04 As Integer = 558
    Public Const txt_Rfconf_FUNC_OUT_05 As Integer = 559
    Public Const txt_Rfconf_FUNC_OUT_06 As Integer = 560
    Public Const txt_Rfconf_FUNC_OUT_FF As Integer = 561
    Public Const txt_Rfconf_IO_ConfigFiles As Integer = 562
    Public Const txt_AllFiles As Integer = 563
    Public Const txt_Rfconf_Prot_Write As Integer = 564
    Public Const txt_Rfconf_Prot_Read As Integer = 565
    Public Const txt_BattSaveMode As Integer = 566
    Public Const txtIrPortAddress As Integer = 567
    Public Const txtNoGatewayFound As Integer = 568
    Public Const txtManagementSmallCaps As Integer = 569
    Public Const txtPROToverrideTZs As Integer = 570
    Public Const txtDate As Integer = 571
    Public Const txtIndex As Integer = 572
    Public Const txtReader As Integer = 573
    Public Const txtEventDescription As Integer = 574
    Public Const txtAdditionalInformation As Integer = 575
    Public Const txtPlaceTrdReader As Integer = 576
    Public Const txtNoTrdFound As Integer = 577
    Public Const txtTL_SNR As Integer = 578
    Public Const txtTLPort As Integer = 579
    Public Const txtNoServiceConfirmationCard As Integer = 580
    Public Const txtNoTLFound As Integer = 581
    Public Const txt_Guardian As Integer = 582
    Public Const txt_Guardian_online As Integer = 583
    Public Const txt_EVTXMODE As Integer = 584
    Public Const txt_EVTXMODE_Level As Integer = 585
    Public Const txt_ErrorComPort As Integer = 586
    Public Const txt_Error As Integer = 587
    Public Const txt_Other As Integer = 588
    Public Const txt_SingleClick As Integer = 589
    Public Const txt_WeeklyBatteryDepassivation As Integer = 590
    Public Const txt_HourOfExecution As Integer = 591
    Public Const txt_DurationInSeconds As Integer = 592
    Public Const txt_Weekday As Integer = 593
    Public Const txt_OfficeFunction As Integer = 594
    ''' <summary>
    ''' txt_OfficeTZ closes the sequence at 595, which equals the number of constants in the module.
    ''' A new entry appended after it takes 596 and keeps the highest value equal to the count.
    ''' </summary>
    Public Const txt_OfficeTZ As Integer = 595
End Module
