''' <summary>
''' Declares the constants for working with a Rockey4 device. RY4TYPE numbers the kinds of device,
''' and Ry4CMD holds the Short command codes 1 to 17. Ry4Result holds the status codes, where zero
''' is success and every error sits in the &amp;H8030xxxx range. RY_RESULT is a module-wide Integer,
''' the same type as the values of Ry4Result.
''' </summary>
Module modRockey4ND
    Public Enum RY4TYPE
        TYPE_ROCKEY4 = 1
        TYPE_ROCKEY4Plus = 2
        TYPE_ROCKEYUSB = 3
        TYPE_ROCKEYUSBPlus = 4
        TYPE_ROCKEYNET = 5
        TYPE_ROCKEYUSBNET = 6
    End Enum



    ''' <summary>
    ''' Typed As Short, so each command fits in 16 bits, and the values run from 1 to 17 without
    ''' gaps.
    ''' </summary>
    Public Enum Ry4CMD As Short
        RY_FIND = 1
        RY_FIND_NEXT = 2
        RY_OPEN = 3
        RY_CLOSE = 4

        RY_READ = 5
        RY_WRITE = 6
        RY_RANDOM = 7
        RY_SEED = 8
        RY_WRITE_USERID = 9
        RY_READ_USERID = 10

        RY_SET_MODULE = 11
        RY_CHECK_MODULE = 12
        RY_WRITE_ARITHMETIC = 13
        RY_CALCULATE1 = 14
        RY_CALCULATE2 = 15
        RY_CALCULATE3 = 16
        RY_DECREASE = 17
    End Enum

    Public RY_RESULT As Integer

    Public Enum Ry4Result
        ERR_SUCCESS = 0
        '' Rockey4驱动程序返回值定义
        ERR_NO_PARALLEL_PORT = &H80300001
        ERR_NO_DRIVER = &H80300002
        ERR_NO_ROCKEY = &H80300003
        ERR_INVALID_PASSWORD = &H80300004
        ERR_INVALID_PASSWORD_OR_ID = &H80300005
        ERR_SETID = &H80300006
        ERR_INVALID_ADDR_OR_SIZE = &H80300007
        ERR_UNKNOWN_COMMAND = &H80300008
        ERR_NOTBELEVEL3 = &H80300009
        ERR_READ = &H8030000A
        ERR_WRITE = &H8030000B
        ERR_RANDOM = &H8030000C
        ERR_SEED = &H8030000D
        ERR_CALCULATE = &H8030000E
        ERR_NO_OPEN = &H8030000F
        ERR_OPEN_OVERFLOW = &H80300010
        ERR_NOMORE = &H80300011
        ERR_NEED_FIND = &H80300012
        '' 这两个错误号主要是给狗狗迁移系统使用的
        ERR_DECREASE = &H80300013
        ''算法处理语句非法的操作码
        ERR_AR_BADCOMMAND = &H80300014
        ''算法处理语句非法的操作码
        ERR_AR_UNKNOWN_OPCODE = &H80300015
        ''算法中BEGIN关键字处，变量不为字符串
        ERR_AR_WRONGBEGIN = &H80300016
        ''文件结尾部分没有END关键字
        ERR_AR_WRONG_END = &H80300017
        ''写入硬盘的变量值数目大于256（这是一个不可能发生的错误）
        ERR_AR_VALUEOVERFLOW = &H80300018

        ''上位驱动程序错误返回值
        ERR_UNKNOWN = &H8030FFFF
        ERR_RECEIVE_NULL = &H80300100
        ERR_PRNPORT_BUSY = &H80300101
    End Enum

End Module
