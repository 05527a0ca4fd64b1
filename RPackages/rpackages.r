# Makes sure that each R package that galdanex loads is installed; a missing one is installed.
packages <- c("nortest", "car", "multcomp", "foreign", "FactoMineR", "ggplot2", "mvtnorm", "VGAM",
              "lawstat", "ellipse", "lattice", "cluster", "scatterplot3d", "leaps", "e1071")
missing <- packages[!(packages %in% rownames(installed.packages()))]
for (p in missing) install.packages(p, repos = "https://cloud.r-project.org")
