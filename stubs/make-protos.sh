#!/usr/bin/env bash
# Stand-in for the real protos table, which can't be had here: writes a sample table of 1921
# tab-separated records (400 fields each, keys not in file order, five categories, a few labelled
# fields filled) to the path given, protos.tab by default.
awk 'BEGIN {
  split("obj_t_armor obj_t_container obj_t_food obj_t_npc obj_t_weapon", cats, " ")
  for (i = 0; i < 1921; i++) {
    delete f
    f[0] = 1000 + (i * 7) % 1921; f[1] = cats[i % 5 + 1]; f[24] = "size_medium"
    f[101] = 8 + i % 11; f[332] = "Sample " f[0]
    line = f[0]; for (j = 1; j < 400; j++) line = line "\t" f[j]
    print line
  }
}' > "${1:-protos.tab}"
