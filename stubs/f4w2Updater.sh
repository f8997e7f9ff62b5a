#!/bin/sh
# Stand-in for the program's updater (f4w2Updater.exe), started to check for updates.
# An outside program: this plain script only says what it is and what it was asked, then exits 0.
echo "f4w2Updater stand-in: started with '$*'; nothing to do here."
exit 0
