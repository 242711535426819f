#!/bin/bash
# Stand-in for the kopio device, plugged in while this runs: a pseudo-terminal linked as COM3 in the
# current folder, appending what the program sends to device.log, and the WMI device table
# ($WMI_STANDIN, else wmi.txt) naming the camera, its USB serial line on COM3 and a USB 3 controller.
table=${WMI_STANDIN:-wmi.txt}
trap 'rm -f "$table"' EXIT
socat -u pty,link=COM3,wait-slave,ignoreeof open:device.log,creat,append &
while [ ! -e COM3 ]; do sleep 0.1; done
printf '%s\n' 'Win32_PnPEntity: ZWO ASI178MM' 'Win32_PnPEntity: USB-SERIAL CH340 (COM3)' \
    'Win32_USBController: USB 3.0 eXtensible Host Controller' > "$table"
wait
