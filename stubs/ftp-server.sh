#!/usr/bin/env bash
# Stand-in for the FTP server files.geodata.example: makes one small KMZ for each region in stubs/ftp/Geod/Google/ and serves stubs/ftp read-only to anonymous users on 127.0.0.1 port 21 (needs root and the hosts line 127.0.0.1 files.geodata.example).
set -e
cd "$(dirname "$0")"
/usr/bin/python3 - <<'PY'
import os, zipfile
os.makedirs("ftp/Geod/Google", exist_ok=True)
regions = {"": "All Points", "Inv": "All Points Display Off", "M": "Metro", "D1": "District 1 - Duluth",
           "D2": "District 2 - Bemidji", "D3": "District 3 - Brainerd", "D4": "District 4 - Detroit Lakes",
           "D5": "Metro West", "D6": "District 6 - Rochester", "D7": "District 7 - Mankato",
           "D8": "District 8 - Willmar", "D9": "Metro East"}
for suffix, region in regions.items():
    with zipfile.ZipFile("ftp/Geod/Google/PrideRio_Geodetic_Control%s.kmz" % suffix, "w") as kmz:
        kmz.writestr("doc.kml", '<?xml version="1.0" encoding="UTF-8"?>\n<kml xmlns="http://www.opengis.net/kml/2.2">'
                     "<Document><name>%s</name></Document></kml>\n" % region)
PY
exec /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 21 -d ftp
