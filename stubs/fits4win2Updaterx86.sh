#!/bin/sh
# Stand-in for the FITS4Win2 package updater (fits4win2Updaterx86.exe), started to check for updates.
# An outside program: this plain script only says what it is and what it was asked, then exits 0.
echo "fits4win2Updaterx86 stand-in: started with '$*'; nothing to do here."
exit 0
