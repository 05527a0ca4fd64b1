#!/usr/bin/env bash
# Installs what galdanex and RPackages need to build, start and be tested on Debian:
# Mono (runs the net48 build), Xvfb and a window manager (a desktop for the windows), R and the R packages that the R jobs load,
# and a printer for print and print preview: CUPS with a PDF printer (cups-pdf writes each job to the user's ~/PDF).
set -e
export DEBIAN_FRONTEND=noninteractive
apt-get update -qq
apt-get install -y -qq mono-complete xvfb matchbox-window-manager libgdiplus cups printer-driver-cups-pdf r-base-core \
  r-cran-nortest r-cran-car r-cran-multcomp r-cran-foreign r-cran-factominer r-cran-ggplot2 \
  r-cran-mvtnorm r-cran-vgam r-cran-ellipse r-cran-lattice r-cran-cluster r-cran-scatterplot3d \
  r-cran-leaps r-cran-e1071 > /dev/null
# ODBC import: unixODBC (the driver manager that Mono maps odbc32.dll to), PostgreSQL's ODBC driver and PostgreSQL.
apt-get install -y -qq unixodbc odbc-postgresql postgresql > /dev/null
# The PDF printer, made the default, once CUPS runs (started here where no service manager started it).
lpstat -r | grep -q "is running" || cupsd
lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpadmin -d PDF
# Without a sound card ALSA opens no device, and Mono's sound player then loops forever on each sound played:
# there ALSA's default device is made the null one, which takes the sound and ends it.
[ -e /dev/snd ] || [ -e /etc/asound.conf ] || echo 'pcm.!default { type null }' > /etc/asound.conf
