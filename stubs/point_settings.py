#!/usr/bin/env python3
"""Points the program's user settings at the stand-ins: writes the given NAME=VALUE pairs into the
user.config that Mono's settings provider reads for the given program, keeping every other value.
A pair written ?NAME=VALUE is set only while that setting is empty.

    point_settings.py /path/CSV2Shipcloud.exe APIBase=localhost:8443 ?Eingabeverzeichnis=/tmp/in ...
"""
import hashlib, os, sys
import xml.etree.ElementTree as ET

SECTION = "CSV2Shipcloud.My.MySettings"
TEMPLATE = """<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="userSettings" type="System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="%s" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" requirePermission="false" />
    </sectionGroup>
  </configSections>
  <userSettings><%s /></userSettings>
</configuration>
""" % (SECTION, SECTION)


def main():
    exe = os.path.abspath(sys.argv[1])
    data = os.environ.get("XDG_DATA_HOME") or os.path.expanduser("~/.local/share")
    folder = os.path.join(data, "CSV2Shipcloud", "CSV2Shipcloud.exe_Url_" + hashlib.sha1(("file://" + exe).encode()).hexdigest())
    path = os.path.join(folder, "user.config")
    os.makedirs(folder, exist_ok=True)
    if not os.path.exists(path):
        with open(path, "w") as f:
            f.write(TEMPLATE)
    tree = ET.parse(path)
    section = tree.getroot().find("userSettings/" + SECTION)
    for pair in sys.argv[2:]:
        name, value = pair.split("=", 1)
        only_if_empty = name.startswith("?")
        name = name.lstrip("?")
        setting = section.find("setting[@name='%s']" % name)
        if setting is None:
            setting = ET.SubElement(section, "setting", name=name, serializeAs="String")
            ET.SubElement(setting, "value")
        if only_if_empty and (setting.find("value").text or "").strip():
            continue
        setting.find("value").text = value
    tree.write(path, encoding="utf-8", xml_declaration=True)


if __name__ == "__main__":
    main()
