#!/usr/bin/env bash
# Starts the stand-ins for the outside servers and devices Wellaria uses, on 127.0.0.1 only:
#   - FTP server for invoices (pyftpdlib, anonymous, port 2121) serving $INVOICE_DIR
#   - SFTP server for PMP files (openssh-server, ports 22 and 17730), user $PMP_USER / $PMP_PASSWORD,
#     with the MD folder "upload" and /wld-ingest-691648844592/prod/asap/<user>/<state> folders,
#     its host key trusted in PuTTY's cache (~/.putty/sshhostkeys)
#   - a CUPS-PDF printer queue "$PRINTER", also the default printer (PDFs land in ~/PDF)
#   - pscp.exe in the data folder (Debian's pscp) and explorer.exe on PATH (stubs/tools)
#   - the addresses PMP.vb opens, as links to the browser stand-in under stubs/tools (on PATH)
# Settings that point Wellaria at them: FTPInfo.BRP_FTP_Server = ftp://127.0.0.1:2121,
# FTPInfo.PMP_FTP_Server = 127.0.0.1 with the PMP user and password, Settings.LabelPrinter = $PRINTER.
set -e
here=$(cd "$(dirname "$0")" && pwd)
INVOICE_DIR=${INVOICE_DIR:-/srv/wellaria-invoices}
PMP_USER=${PMP_USER:-pmpuser}
PMP_PASSWORD=${PMP_PASSWORD:-pmppass}
PRINTER=${PRINTER:-Wellaria-PDF}
DATA_FOLDER=${DATA_FOLDER:-/usr/share/Wellaria}
STATE=/run/wellaria-stubs
mkdir -p "$INVOICE_DIR" "$STATE" /run/sshd "$DATA_FOLDER"

# FTP
pkill -f "pyftpdlib -i 127.0.0.1 -p 2121" || true
nohup /usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p 2121 -d "$INVOICE_DIR" >"$STATE/ftp.log" 2>&1 &

# SFTP
id "$PMP_USER" >/dev/null 2>&1 || useradd -m "$PMP_USER"
echo "$PMP_USER:$PMP_PASSWORD" | chpasswd
home=$(getent passwd "$PMP_USER" | cut -d: -f6)
mkdir -p "$home/upload"
for st in AL AK AZ AR CA CO CT DE DC FL GA HI ID IL IN IA KS KY LA ME MD MA MI MN MS MO MT NE NV NH NJ NM NY NC ND OH OK OR PA RI SC SD TN TX UT VT VA WA WV WI WY; do
  mkdir -p "/wld-ingest-691648844592/prod/asap/$PMP_USER/$st"
done
chown -R "$PMP_USER" "$home/upload" "/wld-ingest-691648844592/prod/asap/$PMP_USER"
[ -f "$STATE/host_key" ] || ssh-keygen -q -t ed25519 -N '' -f "$STATE/host_key"
cat >"$STATE/sshd_config" <<CONF
ListenAddress 127.0.0.1
Port 22
Port 17730
HostKey $STATE/host_key
PidFile $STATE/sshd.pid
PasswordAuthentication yes
KbdInteractiveAuthentication yes
UsePAM yes
Subsystem sftp internal-sftp
CONF
[ -f "$STATE/sshd.pid" ] && kill "$(cat "$STATE/sshd.pid")" 2>/dev/null && sleep 1 || true
/usr/sbin/sshd -f "$STATE/sshd_config"
# PMP.vb's pscp refuses a server whose key PuTTY's cache doesn't hold, so the key made above is
# put there at each start, as an admin does once after checking a server's fingerprint.
for port in 22 17730; do
  echo y | pscp -sftp -P $port -l "$PMP_USER" -pw "$PMP_PASSWORD" -ls 127.0.0.1:/ >/dev/null 2>&1 || true
done

# Printer
pgrep -x cupsd >/dev/null || cupsd
for i in $(seq 20); do lpstat -r >/dev/null 2>&1 && break; sleep 0.5; done
lpadmin -p "$PRINTER" -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d "$PRINTER"

# pscp.exe and explorer.exe
cp "$here/tools/pscp.exe" "$DATA_FOLDER/pscp.exe"
chmod +x "$DATA_FOLDER/pscp.exe" "$here/tools/explorer.exe" "$here/tools/browser"

# Browser: Mono's Process.Start(url) runs a program named by the address, found on PATH
for url in https://pmpclearinghouse.net/users/sign_in https://rxgovmd.oneleap.io; do
  mkdir -p "$here/tools/$(dirname "$url")"
  ln -sf "$here/tools/browser" "$here/tools/$url"
done
for i in $(seq 20); do (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null && break; sleep 0.5; done
echo "stand-ins up: ftp://127.0.0.1:2121 ($INVOICE_DIR), sftp 127.0.0.1:22/17730 ($PMP_USER), printer $PRINTER"
