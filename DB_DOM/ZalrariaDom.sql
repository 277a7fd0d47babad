-- The program's database: the schema of DB_DOM/ZalrariaDom.vdb, version 2.0, with no devices.
-- The build makes the .vdb from this file with sqlite3 when it is absent.
CREATE TABLE База (ВерсияБазы TEXT);
INSERT INTO База VALUES ('2.0');

CREATE TABLE Приборы (
  КодПрибора INTEGER PRIMARY KEY AUTOINCREMENT,
  ПорядковыйНомер INTEGER,
  ТипПрибора INTEGER,
  НомерПрибора TEXT,
  Телефон TEXT,
  ТелефонЦифры TEXT,
  Примечание TEXT,
  ВходящийЗвонок BOOLEAN DEFAULT 0,
  ПовторДозвона INTEGER DEFAULT 3,
  Пароль TEXT DEFAULT '',
  ПередачаМинут INTEGER DEFAULT 0,
  USSD TEXT DEFAULT '',
  ВремяСвободногоДоступа INTEGER DEFAULT 0,
  ПаузаПостановки INTEGER DEFAULT 0,
  ПаузаТехнЗоны INTEGER DEFAULT 0,
  ПаузаПроверкиПожЗоны INTEGER DEFAULT 0,
  ВремяРеакцииЗоны INTEGER DEFAULT 0,
  УправлениеОповещением BOOLEAN DEFAULT 0,
  УправлениеИП BOOLEAN DEFAULT 0,
  Double BOOLEAN DEFAULT 0,
  AlternLogicRele BOOLEAN DEFAULT 0,
  ТипРеле1 INTEGER DEFAULT 1,
  ТипРеле2 INTEGER DEFAULT 0,
  ТипРеле3 INTEGER DEFAULT 10,
  Реле1 INTEGER DEFAULT 0,
  Реле2 INTEGER DEFAULT 0,
  Реле3 INTEGER DEFAULT 0,
  LIVE INTEGER DEFAULT 0,
  ТемперМинЗона1 INTEGER DEFAULT 5,
  ТемперМаксЗона1 INTEGER DEFAULT 30,
  ТемперМинЗона2 INTEGER DEFAULT 5,
  ТемперМаксЗона2 INTEGER DEFAULT 30,
  ТемперМинЗона3 INTEGER DEFAULT 5,
  ТемперМаксЗона3 INTEGER DEFAULT 30,
  ТемперТермстаблзатра INTEGER DEFAULT 20,
  ПривязкаТермстаблзКЗоне INTEGER DEFAULT 1,
  НагревОхлажд BOOLEAN DEFAULT 1,
  ДоступВыборТермостблзр BOOLEAN DEFAULT 0,
  ДоступВыборТермЗона1 BOOLEAN DEFAULT 0,
  ДоступВыборТермЗона2 BOOLEAN DEFAULT 0,
  ДоступВыборТермЗона3 BOOLEAN DEFAULT 0
);

CREATE TABLE ТелефоныДозвона (
  КодТелефонаДозвона INTEGER PRIMARY KEY AUTOINCREMENT,
  КодПрибора INTEGER,
  ПорядковыйНомер INTEGER,
  Телефон TEXT DEFAULT '-',
  ТелефонЦифры TEXT DEFAULT '-',
  Группа1 TEXT DEFAULT '-', Группа2 TEXT DEFAULT '-', Группа3 TEXT DEFAULT '-', Группа4 TEXT DEFAULT '-',
  Группа5 TEXT DEFAULT '-', Группа6 TEXT DEFAULT '-', Группа7 TEXT DEFAULT '-', Группа8 TEXT DEFAULT '-',
  ПродолжатьДозвон BOOLEAN DEFAULT 0,
  НомерЗоны TEXT DEFAULT '0',
  Абонент TEXT DEFAULT '',
  НаПульт BOOLEAN DEFAULT 0
);

CREATE TABLE Разделы (
  КодРаздела INTEGER PRIMARY KEY AUTOINCREMENT,
  КодПрибора INTEGER,
  ПорядковыйНомер INTEGER,
  ТипРаздела INTEGER DEFAULT 4,
  Наименование TEXT DEFAULT ' ',
  PART INTEGER DEFAULT 0
);

CREATE TABLE Зоны (
  КодЗоны INTEGER PRIMARY KEY AUTOINCREMENT,
  КодПрибора INTEGER,
  КодРаздела INTEGER DEFAULT 0,
  ПорядковыйНомер INTEGER,
  ТипЗоны INTEGER DEFAULT 4,
  Наименование TEXT DEFAULT 'Имя зоны',
  SMS TEXT DEFAULT '',
  Т_ЗадержкаВходВыход BOOLEAN DEFAULT 0,
  Т_ОткрытаяДверь BOOLEAN DEFAULT 0,
  Т_ТревожнаяКнопка BOOLEAN DEFAULT 0,
  Т_ТихаяТревога BOOLEAN DEFAULT 0,
  Т_КонтрольОбрыва BOOLEAN DEFAULT 0,
  Т_Автовзвод BOOLEAN DEFAULT 0,
  Т_Круглосуточно BOOLEAN DEFAULT 0,
  Т_ОтказВТС BOOLEAN DEFAULT 0,
  Т_ФиксацияАктивности BOOLEAN DEFAULT 0,
  Т_БольшойТокШлейфа BOOLEAN DEFAULT 0,
  ШаблонПожЗоны INTEGER DEFAULT 0
);

CREATE TABLE Ключи (
  КодКлюча INTEGER PRIMARY KEY AUTOINCREMENT,
  НомерКлючаВСистеме INTEGER,
  НомерКлючаВПриборе INTEGER,
  ФИО TEXT,
  ТипКлюча INTEGER DEFAULT 0,
  ИД_КЛЮЧА TEXT,
  ИД_КЛЮЧА_ПОРТАЛ TEXT DEFAULT '0',
  КодЗоны INTEGER,
  КодРаздела INTEGER DEFAULT 0,
  КодПользователя INTEGER DEFAULT 0
);
