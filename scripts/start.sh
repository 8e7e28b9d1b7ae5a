#!/bin/bash
# Starts DorvoRio in the given mode (SERVER or CLIENT) as its users start it, with what it needs on this machine:
# the installation folder run/MODE (the built program, its own DorvoRio.exe.config, ConfigurationFiles and
# database), the SQL Server replacement on that database, an FTP server on run/ftp (one folder per shop), an SMTP
# server and the web services' replacement on the head-office (SERVER) database; then DorvoRio.exe under Mono,
# on Xvfb when there is no display. The hosts stop when the program exits.
set -e
cd "$(dirname "$0")/.."
MODE=$(echo "${1:-SERVER}" | tr a-z A-Z)
case $MODE in
  SERVER) SQL=14600; FTP=2121; SMTP=2525; WEB=18600 ;;
  CLIENT) SQL=14601; FTP=2122; SMTP=2526; WEB=18601 ;;
  *) echo "usage: bash scripts/start.sh SERVER|CLIENT" >&2; exit 2 ;;
esac
REPO=$PWD
RUN=$REPO/run
DIR=$RUN/$MODE
PY=/usr/bin/python3
export MONO_IOMAP=all

busy() { (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null; }
for P in $SQL $FTP $SMTP $WEB; do
  if busy $P; then echo "port $P is already in use: is DorvoRio $MODE running already?" >&2; exit 1; fi
done

dotnet build src -nologo -v q "-clp:ErrorsOnly;NoSummary"
dotnet build stubs/SqlServer -nologo -v q "-clp:ErrorsOnly;NoSummary"
dotnet build stubs/WebServices -nologo -v q "-clp:ErrorsOnly;NoSummary"

# the installation: program files refreshed on every start; its settings, logs and database made only once
FIRST=""
[ -f "$DIR/DorvoRio.exe.config" ] || FIRST=1
mkdir -p "$DIR/ConfigurationFiles" "$DIR/IN" "$DIR/OUT" "$RUN/ftp" "$RUN/updates"
for F in src/bin/Debug/net48/*; do
  case ${F##*/} in DorvoRio.exe.config|ConfigurationFiles) ;; *) cp -r "$F" "$DIR/" ;; esac
done
cp -rn src/bin/Debug/net48/ConfigurationFiles/. "$DIR/ConfigurationFiles/"
CNN="Data Source=127.0.0.1,$SQL;Initial Catalog=DORVORIO;Persist Security Info=True;User ID=sa;Password=sa;Enlist=False;Pooling=True;MultipleActiveResultSets=True"
if [ -n "$FIRST" ]; then
  cp src/bin/Debug/net48/DorvoRio.exe.config "$DIR/DorvoRio.exe.config.new"
  # Every host setting points at this machine (Enlist=False: Mono's System.Transactions fails a TransactionScope
  # that a SqlConnection enlists in). My.Settings reads cnnDbNegozi from applicationSettings under Mono, the
  # server settings window edits connectionStrings: both are written. AutoUpdate reads RemotePath from appSettings.
  $PY - "$DIR" "$MODE" "$CNN" "$RUN" $FTP $SMTP $WEB <<'PYTHON'
import sys
from xml.dom import minidom
dir, mode, cnn, run, ftp, smtp, web = sys.argv[1:]
def child(parent, tag, first=False, **attrs):
    for e in parent.getElementsByTagName(tag):
        if e.parentNode is parent and all(e.getAttribute(k) == v for k, v in attrs.items()): return e
    e = parent.ownerDocument.createElement(tag)
    for k, v in attrs.items(): e.setAttribute(k, v)
    return parent.insertBefore(e, parent.firstChild if first else None)
def strip(node):
    for c in list(node.childNodes):
        if c.nodeType == c.TEXT_NODE and not c.data.strip(): node.removeChild(c)
        else: strip(c)
def save(doc, path):
    strip(doc)
    with open(path, "wb") as f: f.write(doc.toprettyxml(indent="  ", encoding="utf-8"))

path = dir + "/DorvoRio.exe.config.new"
doc = minidom.parse(path); conf = doc.documentElement
group = child(child(conf, "configSections", True), "sectionGroup", name="applicationSettings")
group.setAttribute("type", "System.Configuration.ApplicationSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089")
child(group, "section", name="DorvoRio.My.MySettings", type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089", requirePermission="false")
settings = child(child(conf, "applicationSettings"), "DorvoRio.My.MySettings")
for name in ("cnnDbNegozi", "DorvoRioConnectionString"):
    add = child(child(conf, "connectionStrings"), "add", name="DorvoRio.My.MySettings." + name)
    add.setAttribute("connectionString", cnn); add.setAttribute("providerName", "System.Data.SqlClient")
    value = child(child(settings, "setting", name=name, serializeAs="String"), "value")
    for c in list(value.childNodes): value.removeChild(c)
    value.appendChild(doc.createTextNode(cnn))
child(child(conf, "appSettings"), "add", key="RemotePath").setAttribute("value", run + "/updates/")
for endpoint in conf.getElementsByTagName("endpoint"):
    if endpoint.getAttribute("contract") == "SalvaDocumenti.IService1": endpoint.setAttribute("address", "http://localhost:%s/Service1.svc" % web)
save(doc, path)

for log in ("SystemLog4Net.config", "UserLog4Net.config"):
    path = dir + "/ConfigurationFiles/" + log
    doc = minidom.parse(path)
    for e in doc.getElementsByTagName("connectionString"): e.setAttribute("value", cnn)
    save(doc, path)

path = dir + "/ConfigurationFiles/Generale.xml"
doc = minidom.parse(path); app = child(doc.documentElement, "appSettings")
for key, value in (("Modalita", mode), ("FTPPath", "ftp://127.0.0.1:%s/" % ftp), ("FTPPassword", "dorvorio"),
                   ("FilesSrcPath", dir + "/IN/"), ("FilesDestPath", dir + "/OUT/"), ("PathFileFigurini", dir + "/sketch/"),
                   ("SmtpAddress", "127.0.0.1"), ("SmtpPort", smtp), ("SmtpSSLEnable", "False"), ("SmtpUser", "dorvorio@localhost"),
                   ("ServerWebSalvaDocumenti", "http://localhost:%s/Service1.svc" % web), ("UsaServerWebSalvaDocumenti", "True"),
                   ("ServerWebGiacenze", "http://localhost:%s/wcfGiacenze/Service1.svc" % web), ("UsaServerWebGiacenze", "True"),
                   ("FileEtichettaBarcode", dir + "/ConfigurationFiles/EtichettaBarcode.txt"),
                   ("FileEtichettaOutlet", dir + "/ConfigurationFiles/EtichettaOutlet.txt"), ("AbilitaFileEtichettaOutlet", "True"),
                   ("AbilitaStampeBarcode", "True"), ("StampaDirettamenteEtichette", "True"), ("StampanteEtichette", "DorvoRio")):
    child(app, "add", key=key).setAttribute("value", value)
save(doc, path)
PYTHON
  mv "$DIR/DorvoRio.exe.config.new" "$DIR/DorvoRio.exe.config"   # the installation is complete
fi

PIDS=""
trap 'kill $PIDS 2>/dev/null' EXIT
trap 'exit 130' INT TERM
up() {  # waits for the host just started (pid $!) to answer on port $1
  local PID=$!
  PIDS="$PIDS $PID"
  for i in $(seq 1 240); do
    busy $1 && return 0
    kill -0 $PID 2>/dev/null || break
    sleep 0.5
  done
  echo "$2 did not start on port $1: see $DIR/$2.log" >&2; exit 1
}

# the SQL Server replacement on this installation's database, made from the schema on the first start
dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $SQL "$DIR/DorvoRio.sqlite" --init src/DorvoRio.sql > "$DIR/sqlserver.log" 2>&1 &
up $SQL sqlserver

# the head office's database for the web services: the SERVER's own replacement, or one started here on its file
SEDE=14600
if [ $MODE = CLIENT ] && ! busy $SEDE; then
  SEDE=14602
  mkdir -p "$RUN/SERVER"
  dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll $SEDE "$RUN/SERVER/DorvoRio.sqlite" --init src/DorvoRio.sql > "$DIR/sqlserver-sede.log" 2>&1 &
  up $SEDE sqlserver-sede
fi
mono stubs/WebServices/bin/Debug/net48/WebServices.exe --port $WEB --db "${CNN/,$SQL;/,$SEDE;}" > "$DIR/webservices.log" 2>&1 &
up $WEB webservices

# FTP: a shop logs in with its code and the FTP password of the settings (FTPPassword); its folder run/ftp/CODE
# holds IN (from the head office) and OUT (to the head office), shared by both modes' servers
FTPPASSWORD=$($PY -c 'import sys, xml.etree.ElementTree as ET; e = ET.parse(sys.argv[1]).getroot().find("appSettings/add[@key=\"FTPPassword\"]"); print(e.get("value") if e is not None else "<password>")' "$DIR/ConfigurationFiles/Generale.xml")
$PY -u - "$RUN/ftp" $FTP "$FTPPASSWORD" > "$DIR/ftp.log" 2>&1 <<'PYTHON' &
import os, sys
from pyftpdlib.authorizers import DummyAuthorizer, AuthenticationFailed
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer
root, port, password = sys.argv[1], int(sys.argv[2]), sys.argv[3]
class Negozi(DummyAuthorizer):
    def validate_authentication(self, username, pw, handler):
        if pw != password: raise AuthenticationFailed("Authentication failed.")
        if not self.has_user(username):
            for d in ("IN", "OUT"): os.makedirs(os.path.join(root, username, d), exist_ok=True)
            self.add_user(username, password, os.path.join(root, username), perm="elradfmwMT")
FTPHandler.authorizer = Negozi()
FTPServer(("127.0.0.1", port), FTPHandler).serve_forever()
PYTHON
up $FTP ftp

# SMTP: the mails the program sends are written to run/MODE/smtp.log
$PY -u -m aiosmtpd -n -l 127.0.0.1:$SMTP > "$DIR/smtp.log" 2>&1 &
up $SMTP smtp

# printing: what the program prints is written to run/MODE/cups/out/stampa.prn (scripts/stampante.sh)
source scripts/stampante.sh "$DIR/cups"
PIDS="$PIDS $CUPS"

# the program's users run it on Italian Windows: Italian culture, and its ANSI code page (1252) for Encoding.Default
# (Debian locales-all)
export LC_ALL=it_IT.ISO-8859-1
cd "$DIR"
if [ -z "$DISPLAY" ]; then
  xvfb-run -a -s "-screen 0 1280x1024x24" mono DorvoRio.exe
else
  mono DorvoRio.exe
fi
