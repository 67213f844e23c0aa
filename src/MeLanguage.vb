''' <summary>
''' Holds every user-visible text in two parallel rows, English and Chinese, addressed by a message
''' number. Callers pass a number to GetStr and get the text in whichever language MyLanguageNumber
''' currently selects. Each instance builds its own copy of the whole table and reads the stored
''' language once, in its constructor. So two instances keep separate current languages, even though
''' both write to the same settings entry when their language changes.
''' </summary>
Public Class MeLanguage
    '1--;2--中文
    Private LanguageName(2, 400) As String


    ''' <summary>
    ''' Reads the saved language choice first and then fills the table. It sets the backing field
    ''' directly rather than going through the property, so construction never writes the choice
    ''' back and never notifies ShiJianBianHua. Only indexes 1 and 2 of the first dimension and 1
    ''' through 259 of the second are assigned. Row 0, column 0 and columns 260 to 400 stay Nothing.
    ''' </summary>
    Public Sub New()
        ' Val parses the leading numeric part of the stored text and yields 0 when there is none,
        ' so a missing or empty entry gives 0 here. "2" gives 2, "2abc" gives 2, and "1.6" gives 2
        ' because CInt rounds. A stored number too large for Integer, such as "1e20", makes CInt
        ' throw an OverflowException before the range check below can run. The setting is read
        ' only here, so editing the file while the program runs does not affect this instance.
        MyLanguageNumber1 = CInt(Val(PeiZhi.GetINI("Options", "LanguageNumber", "")))
        ' Anything outside 1..2 becomes 1 (English): an empty setting gives 0 and is corrected to
        ' 1, and a stored 3 is corrected the same way. This is the only range check on the
        ' language number; the property setter stores whatever it is given. Or evaluates both
        ' sides, which is harmless for these two comparisons.
        If MyLanguageNumber1 < 1 Or MyLanguageNumber1 > 2 Then MyLanguageNumber1 = 1
        ' From here each message number is assigned twice, row 1 with the English text and row 2
        ' with the Chinese text. The number is the only key, so reordering, renumbering or reusing
        ' an entry changes what every existing GetStr call with that number shows. A new message
        ' needs both rows set; a number left out of one row returns Nothing in that language.
        LanguageName(1, 1) = "Language"
        LanguageName(2, 1) = "语言"
        LanguageName(1, 2) = "Could not locate a part of the application"
        LanguageName(2, 2) = "无法定位应用程序的一部分。"
        LanguageName(1, 3) = "Your system will restart soon. Save your data first! Sure?"
        LanguageName(2, 3) = "您的系统将在短时间内重新启动。重新启动之前，保存您的数据！确认吗？"
        LanguageName(1, 4) = "An error occurs while processing the original data (ReadMeDateTable) ."
        LanguageName(2, 4) = "处理原始数据（记录着记日记日期的表格）时出错。"
        ' Both texts are laid out as description|pattern pairs, the form FileDialog.Filter takes.
        ' If one is assigned there, the count of | separators must stay odd, giving an even number
        ' of parts, or the assignment throws an ArgumentException.
        LanguageName(1, 5) = "Text documents (*.txt)|*.txt|Berry Assistant documents (*.lwh)|*.lwh|All documents (*.*)|*.*"
        LanguageName(2, 5) = "纯文本文件|*.txt|久恒助理文件|*.lwh|所有文件|*.*"
        LanguageName(1, 6) = "Berry diarist"
        LanguageName(2, 6) = "teldalin"
        LanguageName(1, 7) = "Complication of data items"
        LanguageName(2, 7) = "数据条目的编制"
        LanguageName(1, 8) = "Transfer the data that month"
        LanguageName(2, 8) = "搬迁当月的数据"
        LanguageName(1, 9) = "Correct diary words "
        LanguageName(2, 9) = "更正日记行字"
        ' Message 33 carries the same texts as message 32, and the same holds for 37 and 38. They
        ' are still separate entries, so editing one leaves the other unchanged, and each caller
        ' keeps whichever number it uses.
        LanguageName(1, 10) = "Split diary words"
        LanguageName(2, 10) = "拆分日记文字"
        LanguageName(1, 11) = "Language switch"
        LanguageName(2, 11) = "语言转换"
        LanguageName(1, 12) = "System operation"
        LanguageName(2, 12) = "系统运行"
        LanguageName(1, 13) = "Database"
        LanguageName(2, 13) = "数据库"
        LanguageName(1, 14) = "Database file"
        LanguageName(2, 14) = "数据库文件"
        LanguageName(1, 15) = "Operating system"
        LanguageName(2, 15) = "操作系统"
        LanguageName(1, 16) = "System equipment"
        LanguageName(2, 16) = "系统设备"
        LanguageName(1, 17) = "Complete Backup  Of the database"
        LanguageName(2, 17) = "完整备份数据库"
        LanguageName(1, 18) = "RST file"
        LanguageName(2, 18) = "RST文件"
        LanguageName(1, 19) = "LWH file"
        LanguageName(2, 19) = "LWH文件"
        LanguageName(1, 20) = "TXT file(TextMode)"
        LanguageName(2, 20) = "TXT文件(写字)"
        LanguageName(1, 21) = "TXT file(WrodMode)"
        LanguageName(2, 21) = "TXT文件(文集)"
        LanguageName(1, 22) = "Zip file"
        LanguageName(2, 22) = "Zip文件"
        LanguageName(1, 23) = "XLS file(WrodMode)"
        LanguageName(2, 23) = "XLSX文件(文集)"
        LanguageName(1, 24) = "XLSX file(WrodMode)"
        LanguageName(2, 24) = "XLSX文件(文集)"
        LanguageName(1, 25) = "PDF file(WrodMode)"
        LanguageName(2, 25) = "PDF文件(文集)"
        LanguageName(1, 26) = "Dropbox"
        LanguageName(2, 26) = "Dropbox"
        LanguageName(1, 27) = "Email"
        LanguageName(2, 27) = "电子邮件"
        LanguageName(1, 28) = "Access to data is denied"
        LanguageName(2, 28) = "访问数据被拒绝"
        LanguageName(1, 29) = "Data access denied, you can take the following actions:"
        LanguageName(2, 29) = "数据访问被拒绝，可以采取下列行动："
        LanguageName(1, 30) = "System calendar"
        LanguageName(2, 30) = "系统日历"
        LanguageName(1, 31) = "Modify the property of the folder -> security -> edit -> add'user/everyone' full control and make sure the option all inherited permissions from this object's parent  ticked.  "
        ' VB treats the curly double quotes like the straight double quote, so inside a literal
        ' they must be doubled as here to stand for one quote character. A single curly quote
        ' would end the string early and break compilation.
        LanguageName(2, 31) = "修改该文件夹的属性->安全->编辑->添加'用户/每个人'完全控制，并确保勾选““从父系继承所有这个目标文件夹继承的权限the option all inherited permissions from this object's parent””。"
        LanguageName(1, 32) = "OK. I know now"
        LanguageName(2, 32) = "好的，我知道了"
        LanguageName(1, 33) = "OK. I know now"
        LanguageName(2, 33) = "好的，我知道了"
        ' Messages 34 to 36 repeat the texts of 28, 29 and 31 word for word. Like every repeat in
        ' this table, they are independent entries and must be edited separately.
        LanguageName(1, 34) = "Access to data is denied"
        LanguageName(2, 34) = "访问数据被拒绝"
        LanguageName(1, 35) = "Data access denied, you can take the following actions:"
        LanguageName(2, 35) = "数据访问被拒绝，可以采取下列行动："
        LanguageName(1, 36) = "Modify the property of the folder -> security -> edit -> add'user/everyone' full control and make sure the option all inherited permissions from this object's parent  ticked.  "
        LanguageName(2, 36) = "修改该文件夹的属性->安全->编辑->添加'用户/每个人'完全控制，并确保勾选““从父系继承所有这个目标文件夹继承的权限the option all inherited permissions from this object's parent””。"
        LanguageName(1, 37) = "OK. I know now"
        LanguageName(2, 37) = "好的，我知道了"
        LanguageName(1, 38) = "OK. I know now"
        LanguageName(2, 38) = "好的，我知道了"
        ' Inside a VB string literal a doubled straight quote stands for one quote character, so
        ' each stored text contains one pair of quote marks. Removing one of a doubled pair would
        ' end the literal early.
        LanguageName(1, 39) = "Would you like backup the data and delete the data? It will create two backup file,the database file and the  technical info  file. The database file don't have any secret info !  !  ! ,  also you can send the database to the ""diary.support""@mail.example . "
        LanguageName(2, 39) = "是否要备份的数据并删除上个月的数据吗？这将创造了两个备份文件，数据库文件和系统技术文件。数据库文件中不包含任何秘密的信息!！！同时，你可以发送数据库给""diary.support""@mail.example。"
        LanguageName(1, 40) = "The current password is incorrect"
        LanguageName(2, 40) = "当前密码不正确"
        LanguageName(1, 41) = "Congratulations. Backup successful"
        LanguageName(2, 41) = "恭喜你。备份成功"
        LanguageName(1, 42) = "The file does not exist"
        LanguageName(2, 42) = "该文件不存在"
        LanguageName(1, 43) = "Teach me to change the current password password："
        LanguageName(2, 43) = "请指示我当前的密码为了改变密码："
        ' vbCrLf is concatenated into both language versions, so this message shows as two lines
        ' in either language. Any caller that measures or splits the text must allow for the
        ' embedded line break.
        LanguageName(1, 44) = "Password cannot be empty," & vbCrLf & "OK. Try again. "
        LanguageName(2, 44) = "密码不能为空，" & vbCrLf & "好的，再试一次。"
        LanguageName(1, 45) = "To retain" & vbCrLf & "Teach me a new password"
        LanguageName(2, 45) = "保留" & vbCrLf & "告诉我新的密码"
        LanguageName(1, 46) = "Hurari,change password success."
        LanguageName(2, 46) = "欢呼，改变密码的成功。"
        LanguageName(1, 47) = "System check"
        LanguageName(2, 47) = "系统检查"
        ' The English text ends with a space and the Chinese with a colon, so a value appended
        ' directly after GetStr's result stays visually separated in either language. Trimming
        ' these texts would glue the appended value to the label. Messages 57, 64, 65, 83 and 156
        ' end the same way.
        LanguageName(1, 48) = "Today is "
        LanguageName(2, 48) = "今天是:"
        LanguageName(1, 49) = "Easter egg"
        LanguageName(2, 49) = "彩蛋"
        LanguageName(1, 50) = "Data files normal"
        LanguageName(2, 50) = "数据文件正常"
        LanguageName(1, 51) = "Lwh files are missing"
        LanguageName(2, 51) = "Lwh文件丢失"
        LanguageName(1, 52) = "Data file missing. Reinstall"
        LanguageName(2, 52) = "数据文件丢失。重装系统可能会解决它"
        LanguageName(1, 53) = "Data files were on the long one"
        LanguageName(2, 53) = "数据文件已在长久目录中"
        LanguageName(1, 54) = "Default is the long one Data"
        LanguageName(2, 54) = "默认数据文件"
        LanguageName(1, 55) = "Data will be transferred to the"
        LanguageName(2, 55) = "数据将被转移到"
        ' Message 56 is an empty string in both languages, so GetStr(56) returns "", the same
        ' result as an out-of-range number. A caller cannot tell the two cases apart from the
        ' result.
        LanguageName(1, 56) = ""
        LanguageName(2, 56) = ""
        LanguageName(1, 57) = "The data successfully transferred: "
        LanguageName(2, 57) = "数据成功转移:"
        LanguageName(1, 58) = "The data directory has been added to the permanent backup. If you change the hard disk, do not forget to carry the data directory"
        LanguageName(2, 58) = "对数据目录已添加到永久备份。如果更换硬盘，不要忘记移动数据目录。"
        LanguageName(1, 59) = "System does not have permission to create the file or folder"
        LanguageName(2, 59) = "系统没有权限来创建文件或文件夹"
        LanguageName(1, 60) = "Do you want to Clash Resolution it, because it is possible that you have not enough permissions to implement this modification in the Windows directories, but in fact, if you start this software with administrator rights, it should already be possible."
        LanguageName(2, 60) = "您是否要解决它的冲突，因为这是有可能会有在Windows目录中没有足够的权限来实现这种修改，但事实上，如果你以管理员权限启动这个应用程序，它是有可能的了。"
        LanguageName(1, 61) = "Attempt to repair"
        LanguageName(2, 61) = "尝试修复"
        LanguageName(1, 62) = "Error handling to prevent missing reference files Lwi"
        LanguageName(2, 62) = "对于缺少Lwh的问题，错误处理"
        LanguageName(1, 63) = "It is unpossible to fix this problem.Because the folder do not has the limits to access."
        LanguageName(2, 63) = "不可能解决这个问题，因为该文件夹没有更改的权限."
        LanguageName(1, 64) = "Disk capacity database: "
        LanguageName(2, 64) = "磁盘空间大小:"
        LanguageName(1, 65) = "Disk free space: "
        LanguageName(2, 65) = "磁盘空闲空间:"
        LanguageName(1, 66) = "Computer standby "
        LanguageName(2, 66) = "电脑待机"
        LanguageName(1, 67) = "Computer reboot"
        LanguageName(2, 67) = "电脑重新启动"
        LanguageName(1, 68) = "Computer shutdown"
        LanguageName(2, 68) = "电脑关机"
        LanguageName(1, 69) = "Shut down in 3 minutes"
        LanguageName(2, 69) = "三分钟后关机"
        LanguageName(1, 70) = "Operation success"
        LanguageName(2, 70) = "操作成功"
        LanguageName(1, 71) = "Complete Backup  Of the database"
        LanguageName(2, 71) = "完整备份数据库"
        LanguageName(1, 72) = "Please select your software backup point:"
        LanguageName(2, 72) = "请选择your software back up point:"
        LanguageName(1, 73) = "RST file"
        LanguageName(2, 73) = "RST文件"
        LanguageName(1, 74) = "Can not find operating instructions"
        LanguageName(2, 74) = "不能找到操作指令"
        LanguageName(1, 75) = "Could not find folder. Location custom found. And repair "
        LanguageName(2, 75) = "无法找到文件夹，自定义位置已找到"
        LanguageName(1, 76) = "Missing data files!"
        LanguageName(2, 76) = "数据文件丢失!"
        ' The Chinese text of message 77 inserts a line break that the English text does not, so
        ' the two versions of one message can differ in line count. A layout sized for one
        ' language is not guaranteed to fit the other.
        LanguageName(1, 77) = "Program error. Take these steps to resolve the issue:Restart your computer. Then try running the program again.If the issue persists, contact software provider ."
        LanguageName(2, 77) = "系统错误。采取以下步骤解决这个问题:重新启动计算机。然后再尝试运行程序。" & vbCrLf & "如果问题还没解决，请与时间文件提供商联系."
        LanguageName(1, 78) = "The explorer Path do not  exist. "
        LanguageName(2, 78) = "你的资源管理器不能访问这个目录。"
        LanguageName(1, 79) = "Does not explain any details. Unknown error"
        LanguageName(2, 79) = "没有相关信息，未知错误"
        LanguageName(1, 80) = "Password backup"
        LanguageName(2, 80) = "备份密码"
        LanguageName(1, 81) = "A Iw file is missing"
        LanguageName(2, 81) = "Iw文件丢失"
        LanguageName(1, 82) = "Database directory has been created, all data will be stored in the original data directory ,database files have been recovered"
        LanguageName(2, 82) = "数据库目录已被创建，所有数据将被存储在原始数据目录中的数据库文件已恢复。"
        LanguageName(1, 83) = "The data storage drive: "
        LanguageName(2, 83) = "数据存储驱动:"
        LanguageName(1, 84) = "Data directory has been created successfully"
        LanguageName(2, 84) = "数据目录已创建"
        LanguageName(1, 85) = "Create a backup before transfer"
        LanguageName(2, 85) = "转移前做个备份"
        LanguageName(1, 86) = "Can not turn password encryption"
        LanguageName(2, 86) = "不能启用密码加密"
        LanguageName(1, 87) = "Read-only file, overlay transfer failed"
        LanguageName(2, 87) = "该文件是只读文件，所以更新失败"
        LanguageName(1, 88) = "You can switch the flickering"
        LanguageName(2, 88) = "可以启用闪动按钮功能"
        LanguageName(1, 89) = "No date type set in the Datebook before determining the deletion"
        LanguageName(2, 89) = "删除前没有选择删除那个类型的日记"
        LanguageName(1, 90) = "Need select a file, you can select more than one file"
        LanguageName(2, 90) = "需要选择一个文件，可以同行选择多个文件"
        LanguageName(1, 91) = "Ok, I know"
        LanguageName(2, 91) = "好的，我知道了"
        LanguageName(1, 92) = "Data error "
        LanguageName(2, 92) = "数据错误"
        LanguageName(1, 93) = "Congratulations, backup success "
        LanguageName(2, 93) = "恭喜,备份成功"
        LanguageName(1, 94) = "At present, a slideshow of several hours, will take into account the longer several minutes after showing next time. Continue?"
        LanguageName(2, 94) = "目前正在其放映幻灯片好几个小时，下次会考虑在放映后几分钟。" & vbCrLf & "继续吗?"
        LanguageName(1, 95) = "The screen will get dark automatically. And you need run it by yourself after un plug usb stick"
        LanguageName(2, 95) = "屏幕会自动变黑。和你之后再拔出U盘后还需要再自己再运行我"
        LanguageName(1, 96) = "Start"
        LanguageName(2, 96) = "开始"
        LanguageName(1, 97) = "Record"
        LanguageName(2, 97) = "记录"
        LanguageName(1, 98) = "Executed"
        LanguageName(2, 98) = "执行"
        LanguageName(1, 99) = "Already number is only for record. Should I take a try at stopping it run timing" & vbCrLf & "第"
        LanguageName(2, 99) = "已经实施的系统的时间仅供参考。我想到了久恒系统完成"
        LanguageName(1, 100) = "Based on the current number of data items, can a year spare use"
        LanguageName(2, 100) = "系统把你的日记管理到了什么时候，是否考虑扩大磁盘储存容量"
        LanguageName(1, 101) = "The data files"
        LanguageName(2, 101) = "数据文件"
        LanguageName(1, 102) = "Read or write to the file failed. Remove its read-only mode. Or try to run this program as administrator"
        LanguageName(2, 102) = "覆盖或杀掉这个文件失败。解散它只读模式。或者作为管理员运行这个程序"
        LanguageName(1, 103) = "Storage is completed the file is missing. Please back up their own. The program will close automatically"
        LanguageName(2, 103) = "已完成存储，该文件已丢失。请你自己备份。该程序将自动关闭"
        LanguageName(1, 104) = "After you update the software, you must follow me before you use"
        LanguageName(2, 104) = "在你更新你的软件后，你必须听从我的指令之前才能使用"
        LanguageName(1, 105) = "Access Is Denied with Moving from One Folder to Another"
        LanguageName(2, 105) = "访问时从一个文件夹搬迁到另一个被拒绝"
        LanguageName(1, 106) = "You can transfer in the other computers"
        LanguageName(2, 106) = "你可以在另一台电脑那边操作"
        LanguageName(1, 107) = "Please ensure the switch is on/off."
        LanguageName(2, 107) = "访问时从一个文件夹搬迁到另一个被拒绝"
        LanguageName(1, 108) = "If not, please wait or close my other application." & vbCrLf & "Did you have my other application running?"
        LanguageName(2, 108) = "如果没有，请关闭我的其他应用。打开我多个应用了吗?"
        LanguageName(1, 109) = "Computer network does not exist or is unstable. Please try again."
        LanguageName(2, 109) = "访问时从一个文件夹搬迁到另一个被拒绝"
        LanguageName(1, 110) = "Got to connection of computer with cloud, another program occupies or you disabled the cloud." & vbCrLf & "Did you had my other application running? Did you have open this software in other fold? Did you had modify the path of the data?"
        LanguageName(2, 110) = "我使用的是另一个网络浏览器，我正常在我的浏览器浏览网页吗?"
        LanguageName(1, 111) = "Without network firewall or anti-virus software preventing it"
        LanguageName(2, 111) = "访问时从一个文件夹搬迁到另一个被拒绝"
        LanguageName(1, 112) = "Did you have my other application running? Still unsuccessful, click the refresh button. Did you modify screen settings?"
        LanguageName(2, 112) = "无法正常显示，请点““刷新””。你修改过屏幕设置吗？"
        LanguageName(1, 113) = "Maybe you should change size of the texts and programmers to 100%."
        LanguageName(2, 113) = "桌面——右键——屏幕分辨率——高级——疏大小"
        LanguageName(1, 114) = "Modify the properties of the installation directory security -> editing -> add to select everyone, and in the final column to check full control or modify"
        LanguageName(2, 114) = "修改属性中该文件夹的名词 到安全-》编辑-》添加 选择everyone，并在最后选项中勾选完全控制或者修改"
        LanguageName(1, 115) = "Disable browser cache or clear cache."
        LanguageName(2, 115) = "禁用浏览器缓存或清除缓存。"
        LanguageName(1, 116) = "Clash Resolution"
        LanguageName(2, 116) = "冲突解决"
        LanguageName(1, 117) = "Modify administrator permission or transfer the diary to other hard disk directory and set the software to this hard disk directories"
        LanguageName(2, 117) = "修改管理员权限并把目录移到其他另一个硬盘目录下或者把目录迁移到其他盘"
        LanguageName(1, 118) = "Access is denied"
        LanguageName(2, 118) = "没有权限访问"
        LanguageName(1, 119) = "You do not have permission to view this directory or page."
        LanguageName(2, 119) = "你没有权限在这个目录下创建文件"
        LanguageName(1, 120) = "Modify administrator permission."
        LanguageName(2, 120) = "修改管理员权限。"
        LanguageName(1, 121) = "Another application opened this file"
        LanguageName(2, 121) = "另一个应用程序再阅读这个文件"
        LanguageName(1, 122) = "Have my other application running? Maybe you should change size of the texts and programmers to 100%."
        LanguageName(2, 122) = "你有另一个应用程序正常运行吗？你也许应该桌面——右键——屏幕分辨率——高级——疏大小"
        LanguageName(1, 123) = "cannot run on 64-bit Windows or please change software compatibility and Run as Administrator"
        LanguageName(2, 123) = "不能在64位的Windows上运行，或请您修改软件的兼容性，并管理员身份运行"
        LanguageName(1, 124) = "Cannot connecting to the Cloud"
        LanguageName(2, 124) = "无法连接到云端"
        LanguageName(1, 125) = "To repair my copy in the Dropbox folder, Please change the path in selroRo.Ini of the Dropbox folder"
        LanguageName(2, 125) = "目的: 修复在DROPBOX文件夹中的我的副本, 你要修改我的副本的LEEWEI.INI中的路径为DROPBOX"
        LanguageName(1, 126) = "Without Internet connection"
        LanguageName(2, 126) = "上没有网络连接"
        LanguageName(1, 127) = "Requirements"
        LanguageName(2, 127) = "TXT文件(文集)"
        LanguageName(1, 128) = "Did you have modified the structure of the cloud Folder? Confirm the file structure, if disordered delete after conflict folders, reinstall data file"
        LanguageName(2, 128) = "你曾修改过云端文件夹的结构吗? 确认目录结构, 有冲突的文件删了后有冲突的文件, 重安装数据文件"
        LanguageName(1, 129) = "Maybe cloud function is closed"
        LanguageName(2, 129) = "也许云功能被我们关闭了"
        LanguageName(1, 130) = "Maybe cloud function is closed"
        LanguageName(2, 130) = "有几个数据文件冲突或修改了云端根目录结构?<br>把你本地的我的文件夹删掉, 重安装我的软件."
        LanguageName(1, 131) = "Modify the property of the folder -> security -> edit -> add'user/everyone' full control and make sure the option all inherited permissions from this object's parent  ticked.  "
        LanguageName(2, 131) = "修改该文件夹的属性->安全->编辑->添加'用户/每个人'完全控制，并确保勾选““从父系继承所有这个目标文件夹继承的权限the option all inherited permissions from this object's parent””。"
        LanguageName(1, 132) = "Not exist on cloud's path"
        LanguageName(2, 132) = "云端没有这个根目录"
        LanguageName(1, 133) = "Clash Resolution"
        LanguageName(2, 133) = "冲突解决"
        ' This text and several others, for example messages 130, 219 and 229, use <br> tags
        ' instead of vbCrLf. They break into lines only where the text is rendered as HTML; a
        ' plain message box shows the tag characters as written.
        LanguageName(1, 134) = "You right click the icon in the system tray.<br>Or use a web browser open www. dropbox. com and login your account. If you have not registered, you can use my registration way: http ://www. dropbox. com /referrals /REFERRAL_CODE"
        LanguageName(2, 134) = "在系统托盘区右击图标, 激活帐号.<br>或浏览器登录http://www.dropbox.com用我的邀请链接才能完成注册, 建议中国用户直接用我的邀请链接注册:<br>http://www.dropbox.com/referrals/REFERRAL_CODE"
        LanguageName(1, 135) = "Still have problems, contact me"
        LanguageName(2, 135) = "存在其它问题, 请联系我"
        LanguageName(1, 136) = "Maybe there is a file conflict"
        LanguageName(2, 136) = "有可能我们文件夹有冲突文件"
        LanguageName(1, 137) = "The last cloud transfer have exceptions, It can not be read correctly, maybe transfer at the wrong time of data files have the conflict"
        LanguageName(2, 137) = "最近一次的云传送回来的异常数据不能读写当时已经被修改过的数据存在冲突"
        LanguageName(1, 138) = "Please copy the file to the local backup, wait data set pass conflict delete the file again"
        LanguageName(2, 138) = "复制你的现有文件到备份到其他文件夹, 删了冲突文件, 把你的原文件复制回来"
        LanguageName(1, 139) = "cannot run on 64-bit Windows or please change software compatibility and Run as Administrator, And then update the software to fix similar problems in the future"
        LanguageName(2, 139) = "不能在64位的Windows上运行，或请您修改软件的兼容性，并管理员身份运行和更新软件，才能解决类似的未来的问题"
        LanguageName(1, 140) = "Check data file failed"
        LanguageName(2, 140) = "检查数据文件失败"
        LanguageName(1, 141) = "You can switch the flickering"
        LanguageName(2, 141) = "你可以调整是否启用闪动按钮功能"
        LanguageName(1, 142) = "Compatibility to access the cloud data storage have been activated in the past. Of course, if it is a network problem will show this message, although it is not. Still need this solution"
        LanguageName(2, 142) = "访问数据库的兼容问题已在过去被激活.; 但是如果是因为网络功能我们给的提示, 可以根据以下过程尝试"
        LanguageName(1, 143) = "Now the cloud function is unavailable. If you need the cloud feature, please repair the network connection and restart this software"
        LanguageName(2, 143) = "我们不能使用同步数据功能. 如有需要,请修复网络, 不使用同步数据时, 可在设置里关闭同步数据"
        LanguageName(1, 144) = "This software does not have permission to digging the information."
        LanguageName(2, 144) = "本软件没有权限获取该信息。"
        LanguageName(1, 145) = "Connect to DropBox failed, so the cloud feature is unavailable."
        LanguageName(2, 145) = "连接到DropBox出了问题 或修复网络, 以重启软件使用同步数据"
        LanguageName(1, 146) = "The data files"
        LanguageName(2, 146) = "数据文件有冲突; 继续输入数据输出数据会让数据输出混乱; 请在之前并在同步DropBox 使用其功能. 可以修复安装"
        LanguageName(1, 147) = "Run this software need the .NET Framework 4.0 support, that Netbook and Tablet PC has not this component."
        LanguageName(2, 147) = "运行此软件需要 .NET Framework 4.0 没有这个组件, 你可能是上网本用户."
        LanguageName(1, 148) = "Read or write to the file failed. Remove its read-only mode. Or try to run this program as administrator"
        LanguageName(2, 148) = "读写文件失败。请解除它的只读模式。或者尝试以管理员身份运行这个程序"
        LanguageName(1, 149) = "Cloud segment group function is only a group, windows version at least 7 years ago, and the last time the file is modified timeout automatically divided into A group"
        LanguageName(2, 149) = "时间段分组功能只负责分组, 还可以分其他类别 Windows 版本最好 7, 以修改文件的日期自动分组"
        LanguageName(1, 150) = "Cloud segment group function is only a group, each of the time period group before the weight by cloud Folder inside year text folder divided into Monday Tuesday"
        LanguageName(2, 150) = "时间段分组功能只负责分组, 文件从云端分离时 年分文件夹分在星期一二"
        LanguageName(1, 151) = "Take these steps to resolve the issue: restart your computer. Restart the assistant. and try running the program again.If the issue persists, contact software provider"
        LanguageName(2, 151) = "请重启你的机器, 重启项目, 及重装项目, 重试使用"
        LanguageName(1, 152) = "Data error to prevent"
        LanguageName(2, 152) = "我们不能使用同步数据功能. 如有需要,请修复网络, 不使用同步数据时, 可在设置里关闭同步数据"
        LanguageName(1, 153) = "McAfee Software Anti virusOptions ->  scheduled tasks->Weekly scheduled task (86457369730496) Right mouse button -> Delete. We consider data security restore the original settings again"
        LanguageName(2, 153) = "屏幕会自动变黑。和你之后再拔出U盘后还需要再自己再运行我"
        LanguageName(1, 154) = "Still Can’t Reinstall the software, it will likely be because you installed backup software to back up the system file again"
        LanguageName(2, 154) = "仍不能重新安装软件,也可能是因为你安装了备份软件把系统文件再备份回来"
        LanguageName(1, 155) = "Ok, I know"
        LanguageName(2, 155) = "无法找到文件夹，自定义位置已找到"
        LanguageName(1, 156) = "Today is "
        LanguageName(2, 156) = "今天是:"
        LanguageName(1, 157) = "Data format error"
        LanguageName(2, 157) = "数据格式不正确"
        LanguageName(1, 158) = "Capacity of the data partitions less than 1 gb"
        LanguageName(2, 158) = "仍不能重新安装软件,也可能是因为你安装了备份软件把系统文件再备份回来"
        LanguageName(1, 159) = "It can not run after moving me to other directories, restore its original position."
        LanguageName(2, 159) = "移动了本程序所在的目录无法正常运行, 请恢复原来的目录结构"
        LanguageName(1, 160) = "The number of data storage partitions have been added, adding of the specified file, please ensure that the file exists, recognized as a data file"
        LanguageName(2, 160) = "本数据区中已有的文件, 无法被设置为利针式数据文件 已存在目录, 目录可能未能被识别为数据目录"
        LanguageName(1, 161) = "Number of additional partitions 15 unit has reached the upper limit"
        LanguageName(2, 161) = "要增加的数据区本机器已达15个, 达上限"
        LanguageName(1, 162) = "Software initialization error has been executed twice software"
        LanguageName(2, 162) = "系统初始化错误已经运行了两次 程序, 不允许 关闭数据文件到其他目录, 原来的目录可以启动运行"
        LanguageName(1, 163) = "You open a fake data folder"
        LanguageName(2, 163) = "你打开的是虚假的数据目录"
        LanguageName(1, 164) = "Data directory is relatively initial entry of the program into the directory and then began when the program uses the data from the directory"
        LanguageName(2, 164) = "数据目录应该相对初始程序进入的目录然后这个程序从这个目录开始使用数据"
        LanguageName(1, 165) = "After you update the software, you must follow me before you use"
        LanguageName(2, 165) = "在你更新你的软件后，你必须听从我的指令之前才能使用"
        LanguageName(1, 166) = "Still Can’t Reinstall the software, it will likely be because you installed backup software to back up the system file again"
        LanguageName(2, 166) = "仍不能重新安装软件,也可能是因为你安装了备份软件把系统文件再备份回来"
        LanguageName(1, 167) = "I can’t write to a file, may have hung up portable devices USB me to write elsewhere"
        LanguageName(2, 167) = "你的U盘出现异常 不能正常写入数据"
        LanguageName(1, 168) = "Not many data partitions"
        LanguageName(2, 168) = "没有更多的数据分区"
        LanguageName(1, 169) = "Operation success"
        LanguageName(2, 169) = "请依照我的使用方法使用软件,请您更新我一下吧"
        LanguageName(1, 170) = "Software and data module version mismatch"
        LanguageName(2, 170) = "软件与数据文件模块不匹配"
        LanguageName(1, 171) = "The data required to write and delete Iw file failed, put together the diary to ensure the consistency of the information stored in the data file"
        LanguageName(2, 171) = "写入或删除 需要的 LWH文件的数据失败, 写日记处理要同时保证存数据文件中的信息一致"
        LanguageName(1, 172) = "The structure of the data file triggered no code"
        LanguageName(2, 172) = "数据文件内容结构被触发 无代码"
        LanguageName(1, 173) = "Password Encryption switch has been turned illegal situation"
        LanguageName(2, 173) = "密码加密开关已被打开后处于非法状态"
        LanguageName(1, 174) = "Congratulations, backup success "
        LanguageName(2, 174) = "恭喜,备份成功"
        LanguageName(1, 175) = "Server space is not enough to verify whether space is not enough when confirmation is not fully closed all Windows reestablish cloud connection, or restart the computer, have to restart software, and then reconnect cloud"
        LanguageName(2, 175) = "服务端的空间不足 已启用危机处理的不可调用"
        LanguageName(1, 176) = "Function Encryption switch has been turned illegal situation"
        LanguageName(2, 176) = "没有增加加密开关"
        LanguageName(1, 177) = "Server can not inject script, the script will not execute, refresh"
        LanguageName(2, 177) = "删除前没有选择删除那个类型的日记"
        LanguageName(1, 178) = "Version compatibility issues"
        LanguageName(2, 178) = "需要选择一个文件，可以同行选择多个文件"
        LanguageName(1, 179) = "Version of the database information is not compatible with the current version, and must not be upgraded for an older version of the software data"
        LanguageName(2, 179) = "unpossible to enter when activate critical state"
        LanguageName(1, 180) = "The old version of the form of the data stored in the file Lwh stotage location"
        LanguageName(2, 180) = "旧版程序的: 把个人数据文件保存在lwh文件中的数据结构是放在 Stotage 目录下"
        LanguageName(1, 181) = "The limits of deep system error read information, suggest you upgrade my folder scripting.dictionary component is library file coredump"
        LanguageName(2, 181) = "程序遇到底层错误 , scripting.dictionary 组件为程序库文件内核非法转储"
        LanguageName(1, 182) = "Program error found"
        LanguageName(2, 182) = "尝试修复"
        LanguageName(1, 183) = "by transactor"
        LanguageName(2, 183) = "磁盘空间大小:"
        LanguageName(1, 184) = "System"
        LanguageName(2, 184) = "系统"
        LanguageName(1, 185) = "Click [Details], can see more information and the system can try to repair the software Details"
        LanguageName(2, 185) = "点击详细信息，可以看到更多信息，系统可以尝试修复软件详情"
        LanguageName(1, 186) = "Information badly needed program"
        LanguageName(2, 186) = "程序 需要的信息缺失"
        ' Short captions such as these are looked up by number like every other text; there is no
        ' lookup by English word. A caller wanting the English Yes caption must ask for 188, and
        ' the same number then gives the Chinese caption in language 2.
        LanguageName(1, 187) = "OK"
        LanguageName(2, 187) = "确定"
        LanguageName(1, 188) = "Yes"
        LanguageName(2, 188) = "确定"
        LanguageName(1, 189) = "No"
        LanguageName(2, 189) = "否"
        LanguageName(1, 190) = "Cloud data file lacking"
        LanguageName(2, 190) = "云端数据文件缺失"
        LanguageName(1, 191) = "Teach me to change the current password password："
        LanguageName(2, 191) = "数据文件正常"
        LanguageName(1, 192) = "Your data reading failed read-only handling"
        LanguageName(2, 192) = "程序 需要的信息缺失"
        LanguageName(1, 193) = "Online transactions edit data completed. Process information is executed. Processing Center course workers"
        LanguageName(2, 193) = "线上事务正在编辑数据 已完成处理信息 处理中心课程员工"
        LanguageName(1, 194) = "Still have problems, contact me"
        LanguageName(2, 194) = "初始化设置发生错误"
        LanguageName(1, 195) = "Software initialization error"
        LanguageName(2, 195) = "不能在64位的Windows上运行，或请您修改软件的兼容性，并管理员身份运行和更新软件，才能解决类似的未来的问题"
        LanguageName(1, 196) = "Rerun"
        LanguageName(2, 196) = "关掉再重新执行程序"
        LanguageName(1, 197) = "Software initialization error"
        LanguageName(2, 197) = "程序 需要的信息缺失"
        LanguageName(1, 198) = "Date change settings"
        LanguageName(2, 198) = "日期变动设置"
        LanguageName(1, 199) = "Synchronization data. Can not change it"
        LanguageName(2, 199) = "同步数据 不能改变"
        LanguageName(1, 200) = "Your system has been abnormal, exit, refresh, restart the computer needs to be repaired"
        LanguageName(2, 200) = "您的系统已经出现异常，请您立刻退出软件、刷新软件，若再不行就重新启动电脑修复"
        LanguageName(1, 201) = "Insufficient hard disk space"
        LanguageName(2, 201) = "硬盘空间不足"
        LanguageName(1, 202) = "Does not support Windows XP standard user"
        LanguageName(2, 202) = "不支持 Windows XP 标准用户"
        LanguageName(1, 203) = "Insufficient access to data directory"
        LanguageName(2, 203) = "权限不足 没有获取到数据文件所在目录的读取权限"
        LanguageName(1, 204) = "The access of file failed"
        LanguageName(2, 204) = "默认数据文件"
        LanguageName(1, 205) = "Software Crawl"
        LanguageName(2, 205) = "软件爬取"
        LanguageName(1, 206) = "Under your system time to upgrade, check the system settings"
        LanguageName(2, 206) = "程序遇到底层错误 , scripting.dictionary 组件为程序库文件内核非法转储"
        LanguageName(1, 207) = "Upgrade Data File"
        LanguageName(2, 207) = "数据文件升级"
        LanguageName(1, 208) = "Program contains the migration of data, transfer permitted. If the database software there is a problem, refresh the software after the"
        LanguageName(2, 208) = "本程序存在数据文件的迁移 只可以进行转入 如果现有数据软件存在问题过后 请在刷新该软件后再在当前位置"
        LanguageName(1, 209) = "Version of the database information is not compatible with the current version, and must not be upgraded for an older version of the software data"
        LanguageName(2, 209) = "程序遇到底层错误 , scripting.dictionary 组件为程序库文件内核非法转储"
        LanguageName(1, 210) = "Backup program for the first download"
        LanguageName(2, 210) = "程序遇到底层错误 , scripting.dictionary 组件为程序库文件内核非法转储"
        LanguageName(1, 211) = "Software crawl and data migration"
        LanguageName(2, 211) = "软件爬取和数据迁移"
        LanguageName(1, 212) = "Verify the research method, maybe the data file information is not complete"
        LanguageName(2, 212) = "验证该研究方法，可能是因为数据文件信息不完整"
        LanguageName(1, 213) = "The limits of deep system error read information, suggest you upgrade my folder scripting.dictionary component is library file coredump"
        LanguageName(2, 213) = "调用旧版本的软件技术，验证数据迁移"
        LanguageName(1, 214) = "You can change the diary thoughts can change heart"
        LanguageName(2, 214) = "您可以改变您的没有历程以改变您的内心"
        LanguageName(1, 215) = "The date change on the system time Try to change the computer time to 2000 years of learning to before installing the operation"
        LanguageName(2, 215) = "系统时间的日期发生了变动，请尝试把电脑时间改为2000年，再进行安装操作"
        LanguageName(1, 216) = "Under the permission question"
        LanguageName(2, 216) = "TXT文件(文集)"
        LanguageName(1, 217) = "Long Live Jalletro"
        LanguageName(2, 217) = "久恒长存"
        LanguageName(1, 218) = "Jalletro thoughts in the mind, fight against errors. Then allow the error also gave us a bond, Great Return"
        LanguageName(2, 218) = "久恒的思想印在心中,与谬误抗争.然后让他们犯下错误也是一种伟大的回归, 也给了我们一种羁绊"
        LanguageName(1, 219) = "If you are using macintosh computers, you can try to use a virtual machine software to run my Windows version. Welcome to contact us to get an optimized version of"
        LanguageName(2, 219) = "如果你是用苹果电脑, 可以尝试用虚面机软件来运行我的windwos版本. 非常欢迎与我们联系以<br>获取一个会优化过的版本."
        LanguageName(1, 220) = "Our products have always kept to accuracy, simplicity, ease of use and good looks. The architecture has been adjusted as below to further simplify complex processing logic. In the future we will provide a 'resize' function in the interface, so that every user can choose the size they like. Upgrades to future versions may need to be paid for, but every upgrade is made for better optimization."
        LanguageName(2, 220) = "久恒他旗下的产品一直坚持产品的准确、简约、易操作、美观的性能，发生了下面的架构调整，进一步简化复杂的处理逻辑，我们未来会提供个界面上的'调整大小'功能，便于所有用户选择自己喜欢的尺寸大小。未来版本的升级，可能需要付费升级，但每次升级都是为了更好的优化。"
        LanguageName(1, 221) = "You can try running the software installed in the DropBox folder of software unable to access, in my backup folder instead"
        LanguageName(2, 221) = "您可以尝试在正常运行该软件，而无法访问你安装在我的DropBox文件夹中的软件, 请在我的备份主目录中安装"
        LanguageName(1, 222) = "PDF file(WrodMode)"
        LanguageName(2, 222) = "PDF文件(文集)"
        LanguageName(1, 223) = "XLSX file(WrodMode)"
        LanguageName(2, 223) = "XLSX文件(文集)"
        LanguageName(1, 224) = "MMS"
        LanguageName(2, 224) = "彩信"
        LanguageName(1, 225) = "Not exist on cloud's path"
        LanguageName(2, 225) = "云端没有这个根目录"
        LanguageName(1, 226) = "Touch Operation"
        LanguageName(2, 226) = "触屏操作"
        LanguageName(1, 227) = "Current function"
        LanguageName(2, 227) = "当前功能"
        LanguageName(1, 228) = "Multiple Screens"
        LanguageName(2, 228) = "多屏模式"
        LanguageName(1, 229) = "Switch<br>SingleScreen/NetbookWideScreen/TabletPC"
        LanguageName(2, 229) = "切换<br>单屏/上网本宽屏/平板电脑"
        LanguageName(1, 230) = "Insert Diary Note"
        LanguageName(2, 230) = "插入日记记录"
        LanguageName(1, 231) = "a multi-line insert-point"
        LanguageName(2, 231) = "多行插入点"
        LanguageName(1, 232) = "Here is a multi-line insert-point"
        LanguageName(2, 232) = "这里是多行插入记录"
        LanguageName(1, 233) = "Delete"
        LanguageName(2, 233) = "删除"
        LanguageName(1, 234) = "Flash Bank card aging database"
        LanguageName(2, 234) = "闪存银行卡老化数据库"
        LanguageName(1, 235) = "Money records online"
        LanguageName(2, 235) = "网上资金记录"
        ' From message 236 up to 255 the entries mostly come in pairs: a short heading followed by
        ' a one-line tagline. For example, Green Food is followed by its tagline, then Body by its
        ' own. Keeping each tagline at the number right after its heading keeps that pairing
        ' readable by number.
        LanguageName(1, 236) = "Green Food"
        LanguageName(2, 236) = "绿色食品"
        LanguageName(1, 237) = "Perfect whiff of agricultural products"
        LanguageName(2, 237) = "完美的农产品的气息"
        LanguageName(1, 238) = "Body"
        LanguageName(2, 238) = "身体"
        LanguageName(1, 239) = "Enrich your body with good health"
        LanguageName(2, 239) = "健康充实您的身体"
        LanguageName(1, 240) = "The best day"
        LanguageName(2, 240) = "最好的一天"
        LanguageName(1, 241) = "Sleep"
        LanguageName(2, 241) = "睡眠"
        LanguageName(1, 242) = "antiphase circadian tendency"
        LanguageName(2, 242) = "多行插入点"
        LanguageName(1, 243) = "Health"
        LanguageName(2, 243) = "健康"
        LanguageName(1, 244) = "Improve your quality of life"
        LanguageName(2, 244) = "闪存银行卡老化数据库"
        LanguageName(1, 245) = "Wealth"
        LanguageName(2, 245) = "财富"
        LanguageName(1, 246) = "Enrich your material"
        LanguageName(2, 246) = "完美的农产品的气息"
        LanguageName(1, 247) = "Love"
        LanguageName(2, 247) = "爱情"
        LanguageName(1, 248) = "Light the fire of love wise life road"
        LanguageName(2, 248) = "点亮爱情的火焰,让你生命的道路更加明智 "
        LanguageName(1, 249) = "together"
        LanguageName(2, 249) = "在一起"
        LanguageName(1, 250) = "Therefore the truth says: each day has a new way of life, surrounded by beauty"
        LanguageName(2, 250) = "因此真理说：每一天都有新的生活方式，被美丽环绕"
        LanguageName(1, 251) = "Education"
        LanguageName(2, 251) = "教育"
        LanguageName(1, 252) = "Friends"
        LanguageName(2, 252) = "朋友"
        LanguageName(1, 253) = "You need him to learn"
        LanguageName(2, 253) = "有了他你才能学习 "
        LanguageName(1, 254) = "Career"
        LanguageName(2, 254) = "职业"
        LanguageName(1, 255) = "Realizing the dream of the past"
        LanguageName(2, 255) = "实现过去的梦想 "
        ' Messages 256 to 259 are explicitly set to empty strings and are the last numbers the
        ' constructor assigns. From 260 to 399 nothing is stored, so GetStr returns Nothing there
        ' instead of "". VB's = comparison treats Nothing and "" as equal, but calling a String
        ' member such as Length on the Nothing result throws a NullReferenceException.
        LanguageName(1, 256) = ""
        LanguageName(2, 256) = ""
        LanguageName(1, 257) = ""
        LanguageName(2, 257) = ""
        LanguageName(1, 258) = ""
        LanguageName(2, 258) = ""
        LanguageName(1, 259) = ""
        LanguageName(2, 259) = ""
    End Sub
    ''' <summary>
    ''' Gets or sets the current language as 1 (English) or 2 (Chinese), which is the first index
    ''' into the table. The getter only reads the field; the setter is where a new choice is saved
    ''' and applied.
    ''' </summary>
    Public Property MyLanguageNumber() As Integer
        Get
            ' Returns whatever the constructor or the last setter call left in the field. No
            ' fallback or range correction is applied at read time.
            Return MyLanguageNumber1
        End Get
        Set(ByVal value As Integer)
            ' Assigning the value already in effect does nothing: there is no settings write and
            ' no call to ShiJianBianHua, so re-assigning the current language cannot force the forms
            ' to refresh their texts. Callers must pass 1 or 2 themselves, because no range check
            ' happens here. A stored 3 or more, or a negative value, makes GetStr throw an
            ' IndexOutOfRangeException. A stored 0 makes it return Nothing, since row 0 is never
            ' filled.
            If MyLanguageNumber1 <> value Then
                ' The field is updated before anything else. The settings write below and any
                ' GetStr call made while ShiJianBianHua handles the change therefore already see the
                ' new language.
                MyLanguageNumber1 = value
                ' Persists the choice under the same section and key the constructor reads, so the
                ' next MeLanguage built, in this run or a later one, starts in this language. This
                ' runs before ShiJianBianHua is notified. If ChangesInLanguage throws, the new number
                ' is already in the field and has already been passed to WriteINI.
                PeiZhi.WriteINI("Options", "LanguageNumber", MyLanguageNumber1)
                ' Hands the new number to ShiJianBianHua.ChangesInLanguage as the last step. GetStr
                ' on this instance already answers in the new language by the time that call runs.
                ShiJianBianHua.ChangesInLanguage(MyLanguageNumber1)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns the text of the given message number in the current language, or an empty string for
    ''' numbers outside 1..399. For example, with language 2, GetStr(6) reads LanguageName(2, 6) and
    ''' returns the row-2 text of message 6; with language 1 the same call returns the row-1 text.
    ''' GetStr(0) and GetStr(400) both return "" without touching the array.
    ''' </summary>
    Public Function GetStr(ByVal number As Integer) As String
        ' The upper bound is strict, so 400 is rejected even though the array, declared with 400
        ' as its upper bound, has a column 400. Numbers 260 to 399 pass the check but were never
        ' assigned, and yield Nothing. And evaluates both comparisons, which costs nothing here.
        ' The row comes from the property, so the language number is used without a check of its
        ' own.
        If number > 0 And number < 400 Then Return LanguageName(MyLanguageNumber, number) Else Return ""
    End Function
    ''' <summary>
    ''' Backing field for MyLanguageNumber; Dim at class level makes it Private. It is 0 until the
    ''' constructor sets it from the settings. After construction it holds 1 or 2, unless the setter
    ''' has since been given another value.
    ''' </summary>
    Dim MyLanguageNumber1 As Integer
End Class
