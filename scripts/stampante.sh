# Printing, sourced by test.sh and start.sh with a folder: a CUPS scheduler of the run's own (Debian
# cups-daemon) listening on a socket in that folder, with one queue, the default, that writes what the program
# prints to out/stampa.prn there, and raw queues under the printer names that the settings default to.
# Mono's printing (page settings included) needs an installed printer.
# Sets CUPS_SERVER (exported, read by the program's printing) and CUPS (the scheduler's process id).
CUPSDIR=$1
mkdir -p "$CUPSDIR/spool" "$CUPSDIR/cache" "$CUPSDIR/state" "$CUPSDIR/log" "$CUPSDIR/out" "$CUPSDIR/bin/backend"
# the queue's backend appends each job to the file its device names (salva:/path)
printf '#!/bin/sh\n[ $# -eq 0 ] && { echo "direct salva \\"Unknown\\" \\"DorvoRio\\""; exit 0; }\ncat "${6:--}" >> "${DEVICE_URI#salva:}"\n' > "$CUPSDIR/bin/backend/salva"
cat > "$CUPSDIR/cupsd.conf" <<CONF
Listen $CUPSDIR/cups.sock
WebInterface No
Browsing No
<Location />
  Order allow,deny
  Allow all
</Location>
<Location /admin>
  Order allow,deny
  Allow all
</Location>
<Policy default>
  <Limit All>
    Order deny,allow
  </Limit>
</Policy>
CONF
cat > "$CUPSDIR/cups-files.conf" <<CONF
ServerRoot $CUPSDIR
ServerBin $CUPSDIR/bin
RequestRoot $CUPSDIR/spool
TempDir $CUPSDIR/spool
CacheDir $CUPSDIR/cache
StateDir $CUPSDIR/state
ErrorLog $CUPSDIR/log/error_log
AccessLog $CUPSDIR/log/access_log
PageLog $CUPSDIR/log/page_log
User nobody
Group nogroup
Sandboxing relaxed
CONF
chmod -R a+rwX "$CUPSDIR"
chmod a+x "$(dirname "$CUPSDIR")"   # the backend runs as nobody
chmod 755 "$CUPSDIR/bin" "$CUPSDIR/bin/backend" "$CUPSDIR/bin/backend/salva"
for d in daemon filter; do ln -sfn /usr/lib/cups/$d "$CUPSDIR/bin/$d"; done
cupsd -f -c "$CUPSDIR/cupsd.conf" -s "$CUPSDIR/cups-files.conf" &
CUPS=$!
export CUPS_SERVER=$CUPSDIR/cups.sock
# the default queue's PPD: Mono's page setup takes its paper sizes from it (a raw queue has none); its filters
# pass every job through unchanged
cat > "$CUPSDIR/DorvoRio.ppd" <<'PPD'
*PPD-Adobe: "4.3"
*cupsFilter: "application/vnd.cups-raw 0 -"
*cupsFilter: "application/postscript 0 -"
*cupsFilter: "application/octet-stream 0 -"
*OpenUI *PageSize/Page Size: PickOne
*DefaultPageSize: A4
*PageSize A4/A4: "<</PageSize[595 842]>>setpagedevice"
*PageSize Letter/Letter: "<</PageSize[612 792]>>setpagedevice"
*CloseUI: *PageSize
*OpenUI *PageRegion/Page Region: PickOne
*DefaultPageRegion: A4
*PageRegion A4/A4: "<</PageSize[595 842]>>setpagedevice"
*PageRegion Letter/Letter: "<</PageSize[612 792]>>setpagedevice"
*CloseUI: *PageRegion
*DefaultImageableArea: A4
*ImageableArea A4/A4: "18 36 577 806"
*ImageableArea Letter/Letter: "18 36 594 756"
*DefaultPaperDimension: A4
*PaperDimension A4/A4: "595 842"
*PaperDimension Letter/Letter: "612 792"
PPD
# until the scheduler answers (lpstat -r exits 0 either way)
for i in $(seq 1 40); do lpadmin -p DorvoRio -E -v "salva:$CUPSDIR/out/stampa.prn" -P "$CUPSDIR/DorvoRio.ppd" 2>/dev/null && break; sleep 0.25; done
lpadmin -d DorvoRio
# the printers that the settings name by default (the courtesy receipt's and the kitchen order's PosPrinter, the
# thermal POS-80C), each writing to out/NAME.prn
for Q in PosPrinter POS-80C; do lpadmin -p $Q -E -v "salva:$CUPSDIR/out/$Q.prn" -m raw 2>/dev/null; done
