-- The device catalogue that NetworkDesignerData.sdf holds (SQLite, read through the SqlServerCe stand-in).
-- Interface counts: the defaults, and what each option (add-on) adds. Series ISDN rows name ISDN switch types.
CREATE TABLE DeviceSpecifications (
  Model NVARCHAR(50) NOT NULL PRIMARY KEY,
  Series NVARCHAR(50) NOT NULL,
  DeviceType NVARCHAR(50) NOT NULL,
  Wans BIT NOT NULL,
  Slots TINYINT NOT NULL,
  DefaultEthernetInterfaces SMALLINT NOT NULL DEFAULT 0,
  DefaultFastEthernetInterfaces SMALLINT NOT NULL DEFAULT 0,
  DefaultGigabitEthernetInterfaces SMALLINT NOT NULL DEFAULT 0,
  DefaultConsoleInterfaces SMALLINT NOT NULL DEFAULT 0,
  DefaultSerialInterfaces SMALLINT NOT NULL DEFAULT 0,
  DefaultBriInterfaces SMALLINT NOT NULL DEFAULT 0,
  NumberOfOptions TINYINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionOne SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionOne SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionOne SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionOne SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionOne SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionTwo SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionTwo SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionTwo SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionTwo SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionTwo SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionThree SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionThree SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionThree SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionThree SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionThree SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionFour SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionFour SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionFour SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionFour SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionFour SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionFive SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionFive SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionFive SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionFive SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionFive SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionSix SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionSix SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionSix SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionSix SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionSix SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionSeven SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionSeven SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionSeven SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionSeven SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionSeven SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionEight SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionEight SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionEight SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionEight SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionEight SMALLINT NOT NULL DEFAULT 0,
  EthernetInterfacesOnOptionNine SMALLINT NOT NULL DEFAULT 0,
  FastEthernetInterfacesOnOptionNine SMALLINT NOT NULL DEFAULT 0,
  GigabitEthernetInterfacesOnOptionNine SMALLINT NOT NULL DEFAULT 0,
  SerialInterfacesOnOptionNine SMALLINT NOT NULL DEFAULT 0,
  BriInterfacesOnOptionNine SMALLINT NOT NULL DEFAULT 0,
  CiscoModel BIT
);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultEthernetInterfaces, DefaultConsoleInterfaces, DefaultBriInterfaces, CiscoModel) VALUES ('804', '800', 'Router', 1, 0, 1, 1, 1, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultEthernetInterfaces, DefaultConsoleInterfaces, DefaultSerialInterfaces, CiscoModel) VALUES ('2501', '2500', 'Router', 1, 0, 1, 1, 2, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultFastEthernetInterfaces, DefaultConsoleInterfaces, NumberOfOptions, SerialInterfacesOnOptionOne, BriInterfacesOnOptionTwo, CiscoModel) VALUES ('2621', '2600', 'Router', 1, 2, 2, 1, 2, 2, 1, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultFastEthernetInterfaces, DefaultConsoleInterfaces, NumberOfOptions, SerialInterfacesOnOptionOne, SerialInterfacesOnOptionTwo, CiscoModel) VALUES ('2811', '2800', 'Router', 1, 4, 2, 1, 2, 2, 2, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultFastEthernetInterfaces, DefaultConsoleInterfaces, CiscoModel) VALUES ('2950-24', '2950', 'Switch', 0, 0, 24, 1, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultFastEthernetInterfaces, DefaultGigabitEthernetInterfaces, DefaultConsoleInterfaces, CiscoModel) VALUES ('2960-24TT', '2960', 'Switch', 0, 0, 24, 2, 1, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultEthernetInterfaces, CiscoModel) VALUES ('7961', 'IP Phone', 'Switch', 0, 0, 2, 1);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, DefaultConsoleInterfaces, NumberOfOptions, CiscoModel) VALUES ('WinPC', 'PC', 'PC', 0, 0, 1, 4, 0);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, CiscoModel) VALUES ('basic-5ess', 'ISDN', 'ISDN', 0, 0, 0);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, CiscoModel) VALUES ('basic-dms100', 'ISDN', 'ISDN', 0, 0, 0);
INSERT INTO DeviceSpecifications (Model, Series, DeviceType, Wans, Slots, CiscoModel) VALUES ('basic-ni', 'ISDN', 'ISDN', 0, 0, 0);
