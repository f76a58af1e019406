''' <summary>
''' Models, commands and statuses of the Smartkey driver (skeylink.dll). The values are those the
''' driver answers with; the ones used as KEY_NET fields are Short, so the packed structure keeps the
''' key's layout.
''' </summary>
Public Enum SK_MODELS
   SKEY_NONE = 0
   SKEY_PR = 1
   SKEY_NET = 2
End Enum

Public Enum SK_NET_COMMANDS As Short
   NET_KEY_OPEN = 0
   NET_KEY_ACCESS = 1
   NET_KEY_CLOSE = 2
End Enum

Public Enum SK_COMMANDS As Short
   READING_MODE = 0
   WRITING_MODE = 1
   MODEL_READING_MODE = 2
   SERIAL_READING_MODE = 3
   LOCATING_MODE = 4
   PROGRAMMING_MODE = 5
   RESET_MODE = 6
End Enum

Public Enum SK_NET_ERRORS As Short
   ST_OK = 0
   ST_NONE_KEY = -1
   ST_SYNT_ERR = -2
   ST_LABEL_FAILED = -3
   ST_PW_DATA_FAILED = -4
   ST_HW_FAILURE = -5
   ST_EXEC_ERROR = -6
   ST_INIT_ERROR = -7
   ST_ACCESS_ERROR = -8
   ST_CLOSE_ERROR = -9
   ST_NET_PWD_ERR = -10
   ST_NET_ERROR = -11
   ST_NET_KEY_NOT_MAP = -12
   ST_NET_PASS_INVALID = -13
   ST_NET_CONF_ERROR = -14
   ST_NET_ANP_INIT_ERROR = -15
   ST_NET_TCPIP_INIT_ERROR = -16
   ST_NET_NOVELL_INIT_ERROR = -17
   ST_NET_LOCAL_INIT_ERROR = -18
   ST_TOO_MANY_OPEN_KEY = -19
   ST_DRIVER_NOT_INST = -20
   ST_TSR_NOT_INST = -21
   ST_PATH_ERR = -22
   ST_USER_ERROR = -23
End Enum
