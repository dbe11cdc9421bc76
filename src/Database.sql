CREATE TABLE Settings (
    ID INT NOT NULL PRIMARY KEY,
    SettingsPassword VARCHAR(50) NOT NULL,
    UpdatedDate DATETIME NOT NULL,
    ResetDelay BIGINT NOT NULL,
    Left_Scanner_In_PollTime BIGINT NOT NULL,
    Left_Scanner_In_PortName VARCHAR(255) NOT NULL,
    Left_Scanner_In_Parity VARCHAR(10) NOT NULL,
    Left_Scanner_In_StopBits VARCHAR(10) NOT NULL,
    Left_Scanner_In_DataBits VARCHAR(10) NOT NULL,
    Left_Scanner_In_BaudRate VARCHAR(10) NOT NULL,
    Left_Scanner_In_Live BIT NOT NULL,
    Right_Scanner_In_PollTime BIGINT NOT NULL,
    Right_Scanner_In_PortName VARCHAR(255) NOT NULL,
    Right_Scanner_In_Parity VARCHAR(10) NOT NULL,
    Right_Scanner_In_StopBits VARCHAR(10) NOT NULL,
    Right_Scanner_In_DataBits VARCHAR(10) NOT NULL,
    Right_Scanner_In_BaudRate VARCHAR(10) NOT NULL,
    Right_Scanner_In_Live BIT NOT NULL,
    Left_Scanner_Out_PortName VARCHAR(255) NOT NULL,
    Left_Scanner_Out_Parity VARCHAR(10) NOT NULL,
    Left_Scanner_Out_StopBits VARCHAR(10) NOT NULL,
    Left_Scanner_Out_DataBits VARCHAR(10) NOT NULL,
    Left_Scanner_Out_BaudRate VARCHAR(10) NOT NULL,
    Left_Scanner_Out_Live BIT NOT NULL,
    Right_Scanner_Out_PortName VARCHAR(255) NOT NULL,
    Right_Scanner_Out_Parity VARCHAR(10) NOT NULL,
    Right_Scanner_Out_StopBits VARCHAR(10) NOT NULL,
    Right_Scanner_Out_DataBits VARCHAR(10) NOT NULL,
    Right_Scanner_Out_BaudRate VARCHAR(10) NOT NULL,
    Right_Scanner_Out_Live BIT NOT NULL,
    IOConnectionString VARCHAR(255) NOT NULL,
    PLCPollTimerInterval BIGINT NOT NULL,
    IO_Input_Bit1BitCompare INT NOT NULL,
    Live_IO BIT NOT NULL
);

INSERT INTO Settings VALUES (1, 'wheelbc', CURRENT_TIMESTAMP, 5000,
    100, 'COM1', 'None', 'One', '8', '9600', 0,
    100, 'COM2', 'None', 'One', '8', '9600', 0,
    'COM3', 'None', 'One', '8', '9600', 0,
    'COM4', 'None', 'One', '8', '9600', 0,
    'io-input.txt', 250, 1, 0);

CREATE TABLE BondCodes (
    BondCode VARCHAR(50) NOT NULL
);

CREATE TABLE Scans (
    BC VARCHAR(50) NOT NULL,
    Wheel VARCHAR(20) NOT NULL,
    ScanDate DATETIME NOT NULL
);
